' Builds the command text for two divergence stored procedures, and previews a Crystal Reports
' summary built from the rows of a DataGridView. The two Popula functions only assemble and return
' an EXEC string, and the caller runs it. The report routine groups grid rows by supplier name,
' document number, IVA used and pauta value, and adds up their tax amounts in a typed DataTable.
' It then puts that table in a DataSet, binds it to the report, sets the header formula fields and
' shows a modal viewer. Every routine turns a caught exception into a new Exception that carries
' only the message text.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class TORROREXMonitorFuncoes

    Function PopulaGridAnaliseICMSProprio(ByVal CaixaEntrada As String, ByVal ANO As String, ByVal MES As String, _
    ByVal txtDe As String, ByVal txtAte As String, ByVal COD_MOD As String, ByVal UF As String, ByVal txtNroNF As String, Optional ByVal txtDiferencasIgnorar As String = "", Optional ByVal DataUsadaParaBuscarImpostos As String = "") As String

        Dim sSQL As String = ""
        Try
            sSQL = "EXEC PrTORROREXDivergNFEEntrada_A "
            sSQL += " @TipoRelatorio = 'A',"
            sSQL += " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
            ' Val yields 0 for empty or non-numeric text, so a blank ANO or MES is sent as 0
            ' rather than rejected.
            sSQL = sSQL & " @Ano = " & Val(ANO) & ","
            sSQL = sSQL & " @Mes = " & Val(MES) & ","
            ' The date range is sent only when txtAte has text, and day numbers are not
            ' zero-padded: with MES "3", txtDe "5" and txtAte "20", the text becomes year-3-5 and
            ' year-3-20.
            If txtAte.Length > 0 Then
                sSQL = sSQL & " @DataIni = " & aspas(Val(ANO) & "-" & Val(MES) & "-" & Val(txtDe)) & ","
                sSQL = sSQL & " @DataFin = " & aspas(Val(ANO) & "-" & Val(MES) & "-" & Val(txtAte)) & ","
            End If
            sSQL = sSQL & " @COD_MOD = " & aspas(COD_MOD) & ","
            ' @UF has no trailing comma, so each optional parameter below begins with its own
            ' leading comma.
            sSQL = sSQL & " @UF = " & aspas(UF)
            ' A blank, zero or non-numeric document number leaves @NUM_DOC out of the call.
            If Val(txtNroNF) <> 0 Then
                sSQL = sSQL & " , @NUM_DOC = " & Val(txtNroNF)
            End If
            sSQL = sSQL & " , @Status = " & aspas("C")
            ' Only a tolerance whose SQLDecimal form is greater than zero is sent; empty or zero
            ' input omits @DiferencasIgnorar.
            If Val(SQLDecimal(txtDiferencasIgnorar)) > 0 Then
                sSQL = sSQL & " ,@DiferencasIgnorar = " & SQLDecimal(txtDiferencasIgnorar)
            End If
            If DataUsadaParaBuscarImpostos.Length <> 0 Then
                sSQL = sSQL & " ,@DataUsadaParaBuscarImpostos = " & aspas(DataUsadaParaBuscarImpostos)
            End If

            Return sSQL

        Catch ex As Exception
            ' Only the message is kept, with the prefix "Mensagem: "; the original exception is
            ' not attached.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try
    End Function

    Function PopulaGridDevolucaoNFEReferenciada(ByVal CaixaEntrada As String, ByVal Tipo As String, ByVal txtDe As DateTime, _
   ByVal txtAte As DateTime) As String

        Dim sSQL As String = ""
        Try
            sSQL = "EXEC PrTORROREXDivergNFEEntrada_B" & Space(1)
            sSQL = sSQL & " @TipoRelatorio = 'B'," & Space(1)
            sSQL = sSQL & " @CaixaEntrada = " & aspas(CaixaEntrada) & "," & Space(1)
            sSQL = sSQL & " @IND_EMIT = " & aspas(Tipo) & "," & Space(1)
            ' The dates come from DateTime values in a fixed yyyy-MM-dd pattern, so the text does
            ' not depend on how the caller typed them.
            sSQL = sSQL & " @DataIni = " & aspas(Format(txtDe, "yyyy-MM-dd")) & "," & Space(1)
            sSQL = sSQL & " @DataFin = " & aspas(Format(txtAte, "yyyy-MM-dd")) & Space(1)
            sSQL = sSQL & " , @Status = " & aspas("C")

            Return sSQL

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reads every grid row, merges rows that share a key, and shows the resulting report modally;
    ''' the grid must contain all the named columns that are read unconditionally.
    ''' </summary>
    Sub RelatorioValoresICMSST_DocumentosDeArrecadacao(ByVal dgv As DataGridView, ByVal txtDe As String, ByVal txtAte As String, _
ByVal CaixaEntrada As String, ByVal NomeCaixaEntrada As String, ByVal Titulo As String, Optional ByVal SubMensagem As String = "")

        Dim ObservacaoAdicional As Boolean = False
        Try
            Dim ds As DataSet

            Dim strIVAUsadoCalculo As String
            Dim R As Relatorio.SubstituicaoExternaRow
            Dim R2 As rpt_Diverge_Subst_Externa_FCP
            Dim Rpt As CrystalDecisions.CrystalReports.Engine.ReportClass
            Dim Viewer As rptViewer

            Dim R3 As Relatorio.SubstituicaoExternaDataTable
            R3 = New Relatorio.SubstituicaoExternaDataTable()

            ' Sets the XML namespace of the table, which the typed report's data source is bound
            ' against.
            R3.Namespace = "SubstituicaoExterna"

            strIVAUsadoCalculo = ""
            For i = 0 To dgv.Rows.Count - 1
                'IVAP
                If CDbl(Format(Val(dgv.Rows(i).Cells("IVAAjustadoUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")) > 0 Then
                    ' Adjusted IVA wins when it is above zero, then operation IVA, else "0,00".
                    ' Commas become dots because Val reads only a dot, so "12,5" gives 12.5, and
                    ' Format then writes it with the current culture's separator.
                    strIVAUsadoCalculo = Format(Val(dgv.Rows(i).Cells("IVAAjustadoUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")
                Else
                    'IVA
                    If CDbl(Format(Val(dgv.Rows(i).Cells("IVAOpeIntUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")) > 0 Then
                        strIVAUsadoCalculo = Format(Val(dgv.Rows(i).Cells("IVAOpeIntUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")
                    Else
                        strIVAUsadoCalculo = "0,00"
                    End If
                End If

                ' Linear search of the rows already built. The key is trimmed, uppercased
                ' RazaoSocial, trimmed Numero, the IVA text and ValorPauta, with a blank pauta
                ' compared as "0".
                For j = 0 To R3.Rows.Count - 1
                    If R3.Rows(j)("RazaoSocial").ToString.Trim.ToUpper = dgv.Rows(i).Cells("RazaoSocial").Value.ToString.Trim.ToUpper And _
                        R3.Rows(j)("Numero").ToString.Trim = dgv.Rows(i).Cells("Numero").Value.ToString.Trim And _
                        R3.Rows(j)("IVAUsadoCalculo").ToString.Trim = strIVAUsadoCalculo And R3.Rows(j)("ValorPauta").ToString.Trim = If(dgv.Rows(i).Cells("ValorPauta").Value.ToString.Trim = "", "0", dgv.Rows(i).Cells("ValorPauta").Value.ToString.Trim) Then

                        ' On a match, only these six amount columns are added, each rounded to two
                        ' places first. Dates, C112 data and the other fields keep the values of
                        ' the first grid row with that key.
                        R3.Rows(j)("ValorBaseICMSCalculado") = MyVal(R3.Rows(j)("ValorBaseICMSCalculado")) + MyVal(Format(Val(dgv.Rows(i).Cells("ValorBaseICMSCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                        R3.Rows(j)("ValorICMSCalculado") = MyVal(R3.Rows(j)("ValorICMSCalculado")) + MyVal(Format(Val(dgv.Rows(i).Cells("ValorICMSCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                        R3.Rows(j)("ValorBaseICMSSubsCalculado") = MyVal(R3.Rows(j)("ValorBaseICMSSubsCalculado")) + MyVal(Format(Val(dgv.Rows(i).Cells("ValorBaseICMSSubsCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                        R3.Rows(j)("ValorICMSSubsCalculado") = MyVal(R3.Rows(j)("ValorICMSSubsCalculado")) + MyVal(Format(Val(dgv.Rows(i).Cells("ValorICMSSubsCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                        R3.Rows(j)("Valor_FCPST") = MyVal(R3.Rows(j)("Valor_FCPST")) + MyVal(Format(Val(dgv.Rows(i).Cells("Valor_FCPST").Value.ToString().Replace(",", ".")), "#0.00"))
                        R3.Rows(j)("Valor_ST_FCPST") = MyVal(R3.Rows(j)("Valor_ST_FCPST")) + MyVal(Format(Val(dgv.Rows(i).Cells("Valor_ST_FCPST").Value.ToString().Replace(",", ".")), "#0.00"))
                        ' Skips creating a new row and goes straight to the next grid row.
                        GoTo proximo
                    End If
                Next


                ' The first grid row seen for a key becomes a new report row.
                R = R3.NewRow()
                R.Numero = dgv.Rows(i).Cells("Numero").Value.ToString.Trim()
                R.RazaoSocial = dgv.Rows(i).Cells("RazaoSocial").Value.ToString.ToUpper()
                ' CDate parses the cell text under the current culture; the result is stored as
                ' dd/MM/yyyy text.
                R.DataEntradaSaidaApuracao = Format(CDate(dgv.Rows(i).Cells("DataEntradaSaidaApuracao").Value.ToString()), "dd/MM/yyyy")
                R.DataEntradaSaida = Format(CDate(dgv.Rows(i).Cells("DataEntradaSaida").Value.ToString()), "dd/MM/yyyy")
                R.DataEmissao = Format(CDate(dgv.Rows(i).Cells("DataEmissao").Value.ToString()), "dd/MM/yyyy")
                R.ValorBaseICMSCalculado = CDec(Format(Val(dgv.Rows(i).Cells("ValorBaseICMSCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                R.ValorICMSCalculado = CDec(Format(Val(dgv.Rows(i).Cells("ValorICMSCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                R.ValorBaseICMSSubsCalculado = CDec(Format(Val(dgv.Rows(i).Cells("ValorBaseICMSSubsCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                R.ValorICMSSubsCalculado = CDec(Format(Val(dgv.Rows(i).Cells("ValorICMSSubsCalculado").Value.ToString().Replace(",", ".")), "#0.00"))
                'IVAP
                If CDbl(Format(Val(dgv.Rows(i).Cells("IVAAjustadoUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")) > 0 Then
                    R.IVAUsadoCalculo = CDec(Format(Val(dgv.Rows(i).Cells("IVAAjustadoUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00"))
                Else
                    'IVA
                    If CDbl(Format(Val(dgv.Rows(i).Cells("IVAOpeIntUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00")) > 0 Then
                        R.IVAUsadoCalculo = CDec(Format(Val(dgv.Rows(i).Cells("IVAOpeIntUsadoCalculo").Value.ToString().Replace(",", ".")), "#0.00"))
                    Else
                        R.IVAUsadoCalculo = CDec("0,00")
                    End If
                End If
                ' A blank pauta becomes 0; otherwise CDec parses the trimmed text under the
                ' current culture.
                R.ValorPauta = CDec(IIf(dgv.Rows(i).Cells("ValorPauta").Value.ToString.Trim = "", 0, dgv.Rows(i).Cells("ValorPauta").Value.ToString.Trim))
                ' Stores one combined figure, for example IVA 40.00 plus pauta 0 gives 40.00.
                R.IVAUsadoCalculo_ValorPauta = (R.IVAUsadoCalculo + R.ValorPauta)
                R.C112_COD_DA = dgv.Rows(i).Cells("C112_COD_DA").Value.ToString
                R.C112_UF = dgv.Rows(i).Cells("C112_UF").Value.ToString
                R.C112_NUM_DA = dgv.Rows(i).Cells("C112_NUM_DA").Value.ToString
                R.C112_COD_AUT = dgv.Rows(i).Cells("C112_COD_AUT").Value.ToString
                R.C112_VL_DA = CDec(Format(Val(dgv.Rows(i).Cells("C112_VL_DA").Value.ToString().Replace(",", ".")), "#0.00"))
                R.C112_VL_Principal = CDec(Format(Val(dgv.Rows(i).Cells("C112_VL_Principal").Value.ToString().Replace(",", ".")), "#0.00"))
                R.C112_DT_VCTO = Format(CDate(dgv.Rows(i).Cells("C112_DT_VCTO").Value.ToString()), "dd/MM/yyyy")
                R.C112_DT_PGTO = Format(CDate(dgv.Rows(i).Cells("C112_DT_PGTO").Value.ToString()), "dd/MM/yyyy")
                R.C112_COD_REC = dgv.Rows(i).Cells("C112_COD_REC").Value.ToString
                R.E113 = dgv.Rows(i).Cells("E113").Value.ToString
                R.UF_Part = dgv.Rows(i).Cells("UF_Part").Value.ToString
                ' These two columns are optional and are filled only when the grid has them.
                If dgv.Columns.Contains("DiffValorICMSSubsCalculado") Then
                    R.DiffValorICMSSubsCalculado = CDec(dgv.Rows(i).Cells("DiffValorICMSSubsCalculado").Value.ToString)
                End If
                If dgv.Columns.Contains("Observacao") Then
                    ObservacaoAdicional = True
                    ' Prefixes the note and collapses the sequence ",." into ".".
                    R.Observavao = "Observação: " & dgv.Rows(i).Cells("Observacao").Value.ToString.Trim.Replace(",.", ".")
                End If
                R.Valor_FCPST = CDec(Format(Val(dgv.Rows(i).Cells("Valor_FCPST").Value.ToString().Replace(",", ".")), "#0.00"))
                R.Valor_ST_FCPST = CDec(Format(Val(dgv.Rows(i).Cells("Valor_ST_FCPST").Value.ToString().Replace(",", ".")), "#0.00"))
                R3.Rows.Add(R)
proximo:
            Next
            ' The table is added to a fresh DataSet, because SetDataSource takes the whole set.
            ds = New DataSet
            ds.Tables.Add(R3)

            Rpt = New CrystalDecisions.CrystalReports.Engine.ReportClass()

            ' The typed report supplies the formula fields named below; a missing formula name
            ' would throw.
            R2 = New rpt_Diverge_Subst_Externa_FCP

            Rpt = R2

            Rpt.SetDataSource(ds)

            ' With no rows, the report prints a notice instead of a blank body.
            If ds.Tables(0).Rows.Count = 0 Then
                Rpt.DataDefinition.FormulaFields("SubMensagem").Text = "'Não Houve Informação para Impressão'"
            End If
            ' Formula texts are Crystal string literals in single quotes, so apostrophes are
            ' doubled to keep a name that contains one from ending the literal early.
            Rpt.DataDefinition.FormulaFields("CaixaEntrada").Text = "'( " & CaixaEntrada.Replace("'", "''") & " ) - " & NomeCaixaEntrada.Replace("'", "''") & "'"
            Rpt.DataDefinition.FormulaFields("Periodo").Text = "'Período de Emissão: " & txtDe.Replace("'", "''") & " até " & txtAte.Replace("'", "''") & "'"
            ' SubMensagem goes in unchanged, so the caller must pass valid formula text; the
            ' default empty string sets an empty formula.
            Rpt.DataDefinition.FormulaFields("HEADER").Text = SubMensagem
            Rpt.DataDefinition.FormulaFields("Title").Text = "'" & Titulo.Replace("'", "''") & "'"

            Viewer = New rptViewer
            Viewer.rptDocument = Rpt

            ' ShowDialog blocks until the user closes the preview, and only then are the viewer
            ' and the report released, in that order.
            Viewer.ShowDialog()
            Viewer.Dispose()
            Rpt.Close()
            Rpt.Dispose()

        Catch ex As Exception
            ' The rethrow keeps only the message text, so the stack trace of the inner failure is
            ' lost to callers.
            Throw New Exception(ex.Message)
        End Try
    End Sub

End Class
