Imports System.IO
Imports RalvaNia
Imports DocumentFormat.OpenXml
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' 02/04/2022 - Rotina para imprimir a DANFE de NF-e ou de Cancelamento
    ''' </summary>
    ''' <param name="Tabela">Contendo as informações a serem impressas</param>
    ''' <param name="MySettingsModeloDANFE">Se é retrato (P) ou paisagem (R)</param>
    ''' <param name="SaidaEmTela">Recebe 1 se a impressão da DANFE é em tela ou 0 para impressão normal da DANFE</param>
    ''' <param name="NaoPodeImprimirDANFE">Se o Layout de impressão não permite gerar a PDF417</param>
    Public Sub ImprimeDANFE2(ByVal Tabela As DataTable, ByVal MySettingsModeloDANFE As String, ByVal SaidaEmTela As Boolean, ByVal NaoPodeImprimirDANFE As String)

        Dim Relatorio As New CrystalDecisions.CrystalReports.Engine.ReportClass
        Dim RelatorioDANFE As New rptDANFE2
        Dim RelatorioDANFEP As New rptDANFEP2
        'Selecionando o modelo de relatório a ser usado (paisagem ou retrato)
        Relatorio.Dispose()
        If MySettingsModeloDANFE = "R" Then
            ' Only "R" selects rptDANFE2. Any other value, including an empty one, selects
            ' rptDANFEP2.
            Relatorio = RelatorioDANFE
            RelatorioDANFEP.Dispose()
        Else
            Relatorio = RelatorioDANFEP
            RelatorioDANFE.Dispose()
        End If

        Relatorio.SetDataSource(Tabela)
        ' Formula field text is parsed as a Crystal formula, so string values must be wrapped in
        ' single quotes. The contingency mode is always set to "N" here.
        Relatorio.DataDefinition.FormulaFields.Item("ModoContingencia").Text = "'" + "N" + "'"
        Relatorio.DataDefinition.FormulaFields.Item("LabelDadosNFE").Text = "'" + "PROTOCOLO DE AUTORIZAÇÃO DE USO" + "'"

        If SaidaEmTela = False Then
            'Imprimir direto sem exibir na tela
            Relatorio.PrintToPrinter(1, False, 0, 0)
            Relatorio.Close()
            Relatorio.Dispose()
        Else
            'Imprimir e exibir na tela
            Dim NovaTela As New rptViewer
            NovaTela.rptDocument = Relatorio
            NovaTela.CrystalReportViewer.DisplayGroupTree = False
            NovaTela.CrystalReportViewer.ShowGroupTreeButton = False
            NovaTela.CrystalReportViewer.ShowExportButton = False
            ' Only "S" hides the print button. Any other value leaves it visible.
            If NaoPodeImprimirDANFE = "S" Then
                NovaTela.CrystalReportViewer.ShowPrintButton = False
                NovaTela.CrystalReportViewer.ShowExportButton = False
            End If
            NovaTela.Show()
        End If

    End Sub

    ''' <summary>
    ''' 09/04/2022 - Rotina para carregar/exibir o logo da empresa na DANFE
    ''' </summary>
    ''' <param name="CaixaEntrada">Path do arquivo</param>
    ''' <param name="ImagemLogo">Byte()</param>
    Public Function CarregaImagem(ByVal CaixaEntrada As String, ByRef ImagemLogo() As Byte) As Boolean

        Dim RetornoDaFuncao As Boolean = True
        Dim ArqLogo As Object = AppDomain.CurrentDomain.BaseDirectory + CaixaEntrada + ".JPG"
        Dim XReader As BinaryReader = Nothing
        Dim XLogoEmp As FileStream = Nothing
        Try
            ' A missing per-mailbox logo falls back to LogoEmpresa.JPG in the same directory. If
            ' that one fails too, the Catch asks the user.
            If Not File.Exists(ArqLogo) Then
                ArqLogo = AppDomain.CurrentDomain.BaseDirectory + "LogoEmpresa.JPG"
            End If
            XLogoEmp = New FileStream(ArqLogo, FileMode.Open, FileAccess.Read)
            XReader = New BinaryReader(XLogoEmp)
            ' Convert.ToInt32 throws for files of 2 GB or more, and that lands in the Catch.
            ImagemLogo = XReader.ReadBytes(Convert.ToInt32(XReader.BaseStream.Length))
        Catch ex As Exception
            Dim XMsg As String = "Problemas ao Tentar Abrir o Logo de Empresa para a DANFE: " & ArqLogo
            XMsg = XMsg & vbCrLf & "Mensagem: " & ex.Message & vbCrLf
            XMsg = XMsg & vbCrLf & "Continuar Sem o LOGO na Impressão?"
            ' False is returned only when the user answers No. On Yes the result is True and
            ' ImagemLogo keeps whatever it held before the call.
            If MsgBox(XMsg, vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
                RetornoDaFuncao = False
                Call MsgBox("A DANFE NAO SERÁ GERADA!", vbCritical, "MENSAGEM")
            End If
        Finally
            If XReader IsNot Nothing Then XReader.Close()
            If XLogoEmp IsNot Nothing Then XLogoEmp.Close()
        End Try
        Return RetornoDaFuncao
    End Function

    ''' <summary>
    ''' 09/04/2022 - Rotina que retorna o formato dos valores na DANF2
    ''' </summary>
    ''' <param name="Valor">Valor a ser formatado</param>
    ''' <param name="MySettingsModeloDANFE">Modelo das DANFE a ser utilizado</param>
    ''' <param name="Decimais">Quantidade de casas decimais que o Valor precisa ser formatado</param>
    Public Function MyFormataValor(ByVal Valor As String, ByVal MySettingsModeloDANFE As String, Optional Decimais As Integer = 2) As String

        Dim FormatoReplace As String = ""
        ' Only 2 to 6 decimals have a pattern. Any other count returns Valor unchanged. With "R",
        ' 3 to 6 decimals print without thousands grouping.
        If Decimais = 2 Then
            If MySettingsModeloDANFE = "R" Then
                FormatoReplace = "###,###,##0.00"
            Else
                FormatoReplace = "###,###,##0.00"
            End If
        ElseIf Decimais = 3 Then
            If MySettingsModeloDANFE = "R" Then
                FormatoReplace = "########0.000"
            Else
                FormatoReplace = "###,###,##0.000"
            End If
        ElseIf Decimais = 4 Then
            If MySettingsModeloDANFE = "R" Then
                FormatoReplace = "########0.0000"
            Else
                FormatoReplace = "###,###,##0.0000"
            End If
        ElseIf Decimais = 5 Then
            If MySettingsModeloDANFE = "R" Then
                FormatoReplace = "########0.00000"
            Else
                FormatoReplace = "###,###,##0.00000"
            End If
        ElseIf Decimais = 6 Then
            If MySettingsModeloDANFE = "R" Then
                FormatoReplace = "########0.000000"
            Else
                FormatoReplace = "###,###,##0.000000"
            End If
        End If

        If Not (FormatoReplace.Trim.Length = 0) Then
            ' Commas become dots because Val only accepts a period as the decimal point. For
            ' example, "1234,5" with 2 decimals is read as 1234.5 and printed as 1,234.50 using
            ' the current culture's separators.
            Return Format(Val(Valor.Replace(",", ".")), FormatoReplace)
        Else
            Return Valor
        End If
    End Function

    Function TextoPadraoEmailXMLLer() As String
        Dim TextoPadraoEmailXML As String = ""
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim NomeArqTXT As String = AppDomain.CurrentDomain.BaseDirectory + "TextoEmailPadraoXML.TXT"
        If IO.File.Exists(NomeArqTXT) Then
            Dim sr As StreamReader = New StreamReader(NomeArqTXT, encoding)
            Do Until sr.EndOfStream
                ' CRLF is added after every line, so the text always ends with CRLF. A missing
                ' file returns an empty string.
                TextoPadraoEmailXML = TextoPadraoEmailXML & sr.ReadLine & vbCrLf
            Loop
            sr.Close()
        End If
        Return TextoPadraoEmailXML
    End Function

    Sub TextoPadraoEmailXMLSalvar(ByVal Texto As String)
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim NomeArqTXT As String = AppDomain.CurrentDomain.BaseDirectory + "TextoEmailPadraoXML.TXT"
        ' False overwrites the file. The UTF-8 encoding matches the one the reader uses.
        Dim sw As StreamWriter = New StreamWriter(NomeArqTXT, False, encoding)
        sw.Write(Texto)
        sw.Close()
    End Sub

End Class
