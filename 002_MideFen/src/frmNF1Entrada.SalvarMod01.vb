Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save when the button is clicked. It refuses to run on the historical database
    ''' or with an empty grid, and it asks for confirmation on the "NF1" path. On success it shows a
    ''' message and calls btnFechar_Click. A failing row shows its 1-based row number and the SQL
    ''' text, sets Sucesso to False and jumps to Fim, which skips both the success message and the
    ''' close.
    ''' </summary>
    Private Sub btnSalvarMod01_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarMod01.Click

        ' A value of "S" marks a connection to the historical database, where nothing is written.
        ' The check runs before any connection is opened.
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' A count of zero ends the method here, before any connection is opened. The "NF1" path
        ' reads row 0 unconditionally a few lines below, so this check also guards that read.
        If DataGridView2.Rows.Count = 0 Then
            MsgBox("Não Existem Registros a Serem Incluídos!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If
        ' DtReferencia and Comp stay empty on the non-NF1 path, which does not use them. On the
        ' NF1 path they hold the year and month of the competence whose marked documents are
        ' purged inside the transaction.
        Dim DtReferencia As String = ""
        Dim Comp As String = ""
        If OrigemPlanilhaBacalhau = "NF1" Then
            ' The competence comes from the first grid row only. Its DataEntradaSaida is parsed
            ' with CDate and formatted as a four-digit year here and as a two-digit month on the
            ' next line, so month 3 gives Comp "03". Rows from other months do not change it.
            DtReferencia = Format(CDate(DataGridView2.Rows(0).Cells("DataEntradaSaida").Value.ToString), "yyyy")
            Comp = Format(CDate(DataGridView2.Rows(0).Cells("DataEntradaSaida").Value.ToString), "MM")
            ' Answering No leaves before any database work. The prompt warns that documents of
            ' this competence will be deleted first.
            If MsgBox("Confirma Salvar os Documentos EXCLUINDO PRELIMINARMENTE os Documentos Não NFE da Compentencia " _
                      & Comp & "/" & DtReferencia & vbNewLine & vbNewLine & "CONFIRMA?", vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
                Exit Sub
            End If
        End If
        ' One connection serves the whole save. The temporary tables #t, #n, #b and the others
        ' exist only in its session, which is why every statement goes through SC1 bound to it.
        Dim Bd As New OleDb.OleDbConnection
        Dim SC1 As New OleDb.OleDbCommand
        Dim SC2 As New OleDb.OleDbCommand
        Dim DtHrImportacao As String

        Bd.ConnectionString = MySettingsConnectionStringDB
        SC1.Connection = Bd

        ' The timestamp is taken once, so every staged row and every inserted header shares the
        ' same import time. The string comes from SQLDate and is appended to the SQL as is.
        DtHrImportacao = SQLDate(CStr(Now), "S", "datetime")

        Try

            ' The connection is opened only if it is closed; from here on, all work runs in this
            ' one session until Finally closes it.
            If Bd.State = ConnectionState.Closed Then Bd.Open()

            Dim StrA As String
            Dim i As Integer

            ' On the NF1 path the sheet is staged in #t, missing participant data is filled in,
            ' the stored documents that must be replaced are deleted, and then whatever is not
            ' already stored is inserted.
            If OrigemPlanilhaBacalhau = "NF1" Then

                ' Selecting into #t under a condition that is never true copies only the names and
                ' types of the joined header and item columns, leaving an empty staging table. No
                ' rows are read from the comma join. Unprefixed names must exist in only one of
                ' the two tables, or SQL Server reports them as ambiguous.
                StrA = "select "
                StrA += "n.CaixaEntrada,"
                StrA += "n.CNPJCPFEmitente,"
                StrA += "n.CnpjCpf,"
                StrA += "n.Serie,"
                StrA += "n.Numero,"
                StrA += "n.DataEmissao,"
                StrA += "n.DataEntradaSaida,"
                StrA += "n.TipoEntrada,"
                StrA += "n.TipoSaida,"
                StrA += "n.ModeloDocumento,"
                StrA += "n.RazaoSocial,"
                StrA += "n.Endereco,"
                StrA += "n.Nro,"
                StrA += "n.Bairro,"
                StrA += "n.Cidade,"
                StrA += "n.CodigoCidade,"
                StrA += "n.CodigoPais,"
                StrA += "n.Pais,"
                StrA += "n.UF,"
                StrA += "n.CEP,"
                StrA += "n.IE,"
                StrA += "n.CFOP,"
                StrA += "n.NaturezaOperacao,"
                StrA += "n.BaseICMS,"
                StrA += "n.ValorICMS,"
                StrA += "n.BaseICMSSubs,"
                StrA += "n.ValorICMSSubs,"
                StrA += "n.TotalProduto,"
                StrA += "n.ValorFrete,"
                StrA += "n.ValorSeguro,"
                StrA += "n.ValorOutras,"
                StrA += "n.Desconto,"
                StrA += "n.TotalIPI,"
                StrA += "n.ValorTotal,"
                StrA += "Sequencial,"
                StrA += "OrigemMercadoria,"
                StrA += "Tributacao,"
                StrA += "IPI,"
                StrA += "TributacaoIPI,"
                StrA += "ValorIPI,"
                StrA += "Qtde,"
                StrA += "ValUni,"
                StrA += "ValTot,"
                StrA += "CFOPItem,"
                StrA += "ValorBaseICMS,"
                StrA += "ICMS,"
                ' Both tables have ValorICMS and ValorICMSSubs, so the item versions are aliased
                ' to ValorICMSItem and ValorICMSSubsItem. The final item insert maps them back to
                ' the item table's own column names.
                StrA += "ValorICMSItem = i.ValorICMS,"
                StrA += "ValorBaseICMSSubs,"
                StrA += "ValorICMSSubsItem = i.ValorICMSSubs,"
                StrA += "TipoItem,"
                StrA += "CodigoProduto,"
                StrA += "RateioOutras,"
                StrA += "ValorFreteItem,"
                StrA += "ValorSeguroItem,"
                StrA += "ValorOutrasItem,"
                StrA += "DescontoItem,"
                StrA += "UsoNFEntrada,"
                StrA += "SemFreteTransp,"
                StrA += "IndicadorPagto,"
                StrA += "ComandoNFP,"
                StrA += "DtHrImportacao"
                StrA += " into #t"
                StrA += " from TORROREXNota1 n (nolock), TORROREXNota1Item i (nolock)"
                StrA += " where 1 = 2"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' Each grid row becomes one #t row, one per document item. Header values repeat
                ' across the items of a document and are collapsed later by select distinct.
                For i = 0 To DataGridView2.Rows.Count - 1
                    ' Only rows whose CaixaEntrada, left-padded with zeros to 14 characters,
                    ' equals Identificacao are saved; other rows are skipped without a message.
                    ' For example, "1234567000189" (13 characters) becomes "01234567000189".
                    If DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim = Identificacao Then

                        ' The participant document is accepted only if it has 11 or 14 characters
                        ' after dots, slashes, dashes and spaces are removed. "12.345.678/0001-90"
                        ' becomes "12345678000190", which has 14 characters and passes. Any other
                        ' length goes to the invalid-document prompt.
                        If DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length = 11 _
                                                                                                              Or DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length = 14 Then

                            ' Scrolls the grid to the row being processed, so progress stays
                            ' visible during long imports.
                            DataGridView2.FirstDisplayedScrollingRowIndex = i


                            ' The values are appended in the same order as this column list.
                            ' Adding or moving a column needs the matching change in the values
                            ' below and in the #t select.
                            StrA = "insert #t ("
                            StrA += "CaixaEntrada,"
                            StrA += "CNPJCPFEmitente,"
                            StrA += "CnpjCpf,"
                            StrA += "Serie,"
                            StrA += "Numero,"
                            StrA += "DataEmissao,"
                            StrA += "DataEntradaSaida,"
                            StrA += "TipoEntrada,"
                            StrA += "TipoSaida,"
                            StrA += "ModeloDocumento,"
                            StrA += "RazaoSocial,"
                            StrA += "Endereco,"
                            StrA += "Nro,"
                            StrA += "Bairro,"
                            StrA += "Cidade,"
                            StrA += "CodigoCidade,"
                            StrA += "CodigoPais,"
                            StrA += "Pais,"
                            StrA += "UF,"
                            StrA += "CEP,"
                            StrA += "IE,"
                            StrA += "CFOP,"
                            StrA += "NaturezaOperacao,"
                            StrA += "BaseICMS,"
                            StrA += "ValorICMS,"
                            StrA += "BaseICMSSubs,"
                            StrA += "ValorICMSSubs,"
                            StrA += "TotalProduto,"
                            StrA += "ValorFrete,"
                            StrA += "ValorSeguro,"
                            StrA += "ValorOutras,"
                            StrA += "Desconto,"
                            StrA += "TotalIPI,"
                            StrA += "ValorTotal,"
                            StrA += "Sequencial,"
                            StrA += "OrigemMercadoria,"
                            StrA += "Tributacao,"
                            StrA += "IPI,"
                            StrA += "TributacaoIPI,"
                            StrA += "ValorIPI,"
                            StrA += "Qtde,"
                            StrA += "ValUni,"
                            StrA += "ValTot,"
                            StrA += "CFOPItem,"
                            StrA += "ValorBaseICMS,"
                            StrA += "ICMS,"
                            StrA += "ValorICMSItem,"
                            StrA += "ValorBaseICMSSubs,"
                            StrA += "ValorICMSSubsItem,"
                            StrA += "TipoItem,"
                            StrA += "CodigoProduto,"
                            StrA += "RateioOutras,"
                            StrA += "ValorFreteItem,"
                            StrA += "ValorSeguroItem,"
                            StrA += "ValorOutrasItem,"
                            StrA += "DescontoItem,"
                            StrA += "UsoNFEntrada,"
                            StrA += "SemFreteTransp,"
                            StrA += "IndicadorPagto,"
                            StrA += "ComandoNFP,"
                            StrA += "DtHrImportacao"
                            StrA += ") values ("

                            ' The first value is the padded CaixaEntrada, the same form used by
                            ' the row filter and by every later join on CaixaEntrada.
                            StrA += Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + ","
                            ' The next two values, CNPJCPFEmitente and CnpjCpf, depend on
                            ' direction. For an entry ("X" in TipoEntrada), both receive the
                            ' participant's digits. For an exit ("X" in TipoSaida), the emitter is
                            ' the padded CaixaEntrada and CnpjCpf is the participant. One of the
                            ' two must be "X"; otherwise these two values are not appended, the
                            ' list is two short, and the insert fails with the row message.
                            If DataGridView2.Rows(i).Cells("TipoEntrada").Value.ToString.Trim = "X" Then
                                ' More than 11 digits here means 14, because only 11 or 14 pass
                                ' the outer check.
                                If DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length > 11 Then
                                    ' Prefixing "0" and taking 14 characters from position length
                                    ' − 13 returns the last 14 digits. For "12345678000190", the
                                    ' prefixed string has 15 characters, the start is 2, and the
                                    ' result is the original 14 digits.
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 13, 14)) + ","
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 13, 14)) + ","
                                Else
                                    ' The 11-digit case works the same way: "0" plus 11 digits has
                                    ' 12 characters, the start is 12 − 10 = 2, and the 11 digits
                                    ' come back unchanged.
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 10, 11)) + ","
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 10, 11)) + ","
                                End If
                            ElseIf DataGridView2.Rows(i).Cells("TipoSaida").Value.ToString.Trim = "X" Then
                                ' For an exit, the padded CaixaEntrada fills CNPJCPFEmitente, and
                                ' the participant goes into CnpjCpf next.
                                StrA += Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + ","

                                If DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Length > 11 Then
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 13, 14)) + ","
                                Else
                                    StrA += Aspas(Mid("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", ""), Len("0" & DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "")) - 10, 11)) + ","
                                End If

                            End If
                            StrA += Aspas(DataGridView2.Rows(i).Cells("Serie").Value.ToString.Trim) + ","
                            ' Val keeps only the leading numeric part, so "00123" is stored as 123
                            ' and a number that is not numeric becomes 0.
                            StrA += CStr(Val(DataGridView2.Rows(i).Cells("Numero").Value.ToString.Trim)) + ","
                            ' The date cells are passed to SQLDate as raw cell values with the
                            ' smalldatetime type, and its output goes into the SQL directly.
                            StrA += SQLDate(DataGridView2.Rows(i).Cells("DataEmissao").Value, "S", "smalldatetime") + ","
                            StrA += SQLDate(DataGridView2.Rows(i).Cells("DataEntradaSaida").Value, "S", "smalldatetime") + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("TipoEntrada").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("TipoSaida").Value.ToString.Trim) + ","
                            ' ModeloDocumento is "01" for every staged row, so the model-55
                            ' comparisons below match only documents that are already stored.
                            StrA += Aspas("01") + ","
                            ' Text is cut before it is trimmed: RazaoSocial to 60 characters,
                            ' Endereco to 50 and Bairro to 30. The other text columns are passed
                            ' at full length.
                            StrA += Aspas(Mid(DataGridView2.Rows(i).Cells("RazaoSocial").Value.ToString, 1, 60).Trim) + ","
                            StrA += Aspas(Mid(DataGridView2.Rows(i).Cells("Endereco").Value.ToString, 1, 50).Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("Nro").Value.ToString.Trim) + ","
                            StrA += Aspas(Mid(DataGridView2.Rows(i).Cells("Bairro").Value.ToString, 1, 30).Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("Cidade").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("CodigoCidade").Value.ToString.Trim) + ","
                            ' Country code "1058" and name "BRASIL" are fixed for every staged
                            ' row. The Participante update below overwrites them only where
                            ' RazaoSocial is blank.
                            StrA += Aspas("1058") + ","
                            StrA += Aspas("BRASIL") + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("CEP").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("IE").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("CFOP").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("NaturezaOperacao").Value.ToString.Trim) + ","
                            ' Monetary, quantity and rate columns pass their trimmed text through
                            ' SQLDecimal, while code and text columns use Aspas.
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("BaseICMS").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorICMS").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("BaseICMSSubs").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorICMSSubs").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("TotalProduto").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorFrete").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorSeguro").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorOutras").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("Desconto").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("TotalIPI").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorTotal").Value.ToString.Trim) + ","
                            ' Sequencial goes through Val like Numero, so a blank cell gives 0.
                            StrA += CStr(Val(DataGridView2.Rows(i).Cells("Sequencial").Value.ToString.Trim)) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("OrigemMercadoria").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("Tributacao").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("IPI").Value.ToString.Trim) + ","

                            StrA += Aspas(DataGridView2.Rows(i).Cells("TributacaoIPI").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorIPI").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("Qtde").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValUni").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValTot").Value.ToString.Trim) + ","

                            StrA += Aspas(DataGridView2.Rows(i).Cells("CFOPItem").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorBaseICMS").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ICMS").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorICMSItem").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorBaseICMSSubs").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorICMSSubsItem").Value.ToString.Trim) + ","

                            StrA += Aspas(DataGridView2.Rows(i).Cells("TipoItem").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("CodigoProduto").Value.ToString.Trim) + ","

                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("RateioOutras").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorFreteItem").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorSeguroItem").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("ValorOutrasItem").Value.ToString.Trim) + ","
                            StrA += SQLDecimal(DataGridView2.Rows(i).Cells("DescontoItem").Value.ToString.Trim) + ","
                            StrA += Aspas(DataGridView2.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim) + ","
                            ' The last four values are fixed: SemFreteTransp 'x', IndicadorPagto
                            ' 1, ComandoNFP 'I' and the shared DtHrImportacao. Because ComandoNFP
                            ' is 'I', rows saved here are not picked up by the ComandoNFP = 'c'
                            ' purge of a later run.
                            StrA += "'x',"
                            StrA += "1,"
                            StrA += "'I',"
                            StrA += DtHrImportacao + ")"
                            ' A failing row stops the NF1 path before the transaction begins, so
                            ' no stored table has been changed yet. The message shows the 1-based
                            ' row number and the SQL text.
                            Try

                                SC1.CommandText = StrA
                                SC1.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("Erro Linha: " & CStr(i + 1) & " - " & ex.Message &
                                           vbNewLine & vbNewLine & StrA, vbCritical, "MENSAGEM")
                                Sucesso = False
                                ' GoTo Fim skips the success message and btnFechar_Click; Finally
                                ' still closes the connection.
                                GoTo Fim
                            End Try
                        Else
                            ' Yes ends the save before any stored table is changed. No skips only
                            ' this row and carries on with the next one.
                            If MsgBox("CNPJ / CPF Emitente Inválido na NF: " & DataGridView2.Rows(i).Cells("Numero").Value.ToString.Trim() & "." & vbCrLf & "Deseja Interromper o Processo?", vbCritical + vbQuestion + vbYesNo) = vbYes Then
                                Exit Sub
                            End If
                        End If
                    End If

                Next

                ' Rows whose RazaoSocial arrived null or empty take name, address, city, state,
                ' postal code and country from Participante, matched on the participant document.
                ' Rows that already have a name keep the sheet's address, including the fixed
                ' country values.
                StrA = "Update #t"
                StrA += " Set RazaoSocial = p.RazaoSocial,"
                StrA += " Endereco = p.Endereco,"
                StrA += " Nro = p.Nro,"
                StrA += " Bairro	= p.Bairro,"
                StrA += " Cidade = p.Cidade,"
                StrA += " CodigoCidade = p.CodigoCidade,"
                StrA += " UF = p.UF,"
                StrA += " CEP = p.CEP,"
                StrA += " CodigoPais  = p.CodigoPais,"
                StrA += " Pais =  p.Pais"
                StrA += " from Participante p"
                StrA += " Where #t.CNPJCPF = p.cnpjcpf"
                StrA += " and  isnull(#t.RazaoSocial,'') = ''"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' #n collects the distinct keys of staged documents that are already stored with a
                ' model other than 55, matched on CaixaEntrada, emitter, number and the same entry
                ' or exit mark. A null ModeloDocumento counts as 55 and is left out. Serie comes
                ' from #t, so the deletes below also need the stored Serie to match.
                StrA = " select distinct #t.CaixaEntrada, #t.CNPJCPFEmitente, #t.Serie, #t.Numero "
                StrA += " into #n"
                StrA += " from #t, TORROREXNota1 n"
                StrA += " Where #t.CaixaEntrada= n.caixaEntrada "
                StrA += " and #t.CNPJCPFEmitente = n.CNPJCPFEmitente"
                StrA += " and #t.Numero = n.Numero"
                StrA += " and isnull(n.ModeloDocumento,'55') <> '55' "
                StrA += " and (n.TipoEntrada = #t.TipoEntrada or n.TipoSaida =  #t.TipoSaida)"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' The transaction begins only after staging, so the temporary tables are not part
                ' of it. SC1.Transaction must be set because ADO.NET will not run a command on a
                ' connection with a pending transaction unless the command carries that
                ' transaction. All deletes and inserts from here to the commit take effect
                ' together.
                Dim Tr As OleDb.OleDbTransaction = Bd.BeginTransaction()
                SC1.Transaction = Tr

                ' In each block below, items are deleted before headers, and both deletes use the
                ' same four-column key: CaixaEntrada, CNPJCPFEmitente, Serie and Numero.
                StrA = " delete TORROREXNota1Item"
                StrA += " where Exists ( Select 1 from #n"
                StrA += " where #n.CaixaEntrada	= TORROREXNota1Item.CaixaEntrada"
                StrA += " 	and #n.CNPJCPFEmitente	= TORROREXNota1Item.CNPJCPFEmitente "
                StrA += " 	and #n.Serie			= TORROREXNota1Item.Serie"
                StrA += " 	and #n.Numero 			= TORROREXNota1Item.Numero)"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = " delete TORROREXNota1"
                StrA += " where	exists ( select 1 from #n"
                StrA += " where  #n.CaixaEntrada	    = TORROREXNota1.CaixaEntrada"
                StrA += " and    #n.CNPJCPFEmitente	= TORROREXNota1.CNPJCPFEmitente"
                StrA += " and    #n.Serie           = TORROREXNota1.Serie"
                StrA += " and    #n.Numero          = TORROREXNota1.Numero )"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()


                ' #nvalor holds stored model-55 entry documents (a null model counts as 55) whose
                ' ValorTotal differs from the staged total for the same CaixaEntrada, emitter and
                ' number. For example, a stored total of 100.00 against a staged 105.00 selects
                ' the document. Equal totals leave it alone, and the header insert then skips it
                ' because it still exists.
                StrA = "select   CaixaEntrada, CNPJCPFEmitente, Serie, Numero, ChaveAcessoNFE"
                StrA += " into   #nvalor"
                StrA += " from   TORROREXNota1 with (NOLOCK)"
                StrA += " where	isnull(TORROREXNota1.ModeloDocumento,'55') = '55'"
                StrA += " and    TORROREXNota1.TipoEntrada = 'X'"
                StrA += " and    exists (select 1 from #t"
                StrA += " where  #t.CaixaEntrada =  TORROREXNota1.CaixaEntrada"
                StrA += " and    #t.CNPJCPFEmitente =  TORROREXNota1.CNPJCPFEmitente"
                StrA += " and #t.Numero =  TORROREXNota1.Numero"
                StrA += " and    #t.ValorTotal <> TORROREXNota1.ValorTotal )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = "delete TORROREXNota1Item"
                StrA += " where	exists ( select 1 from #nvalor"
                StrA += " where  #nvalor.CaixaEntrada	    = TORROREXNota1Item.CaixaEntrada"
                StrA += " and    #nvalor.CNPJCPFEmitente	= TORROREXNota1Item.CNPJCPFEmitente"
                StrA += " and    #nvalor.Serie           = TORROREXNota1Item.Serie"
                StrA += " and    #nvalor.Numero          = TORROREXNota1Item.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = "delete TORROREXNota1"
                StrA += " where	exists ( select 1 from #nvalor"
                StrA += " where  #nvalor.CaixaEntrada	    = TORROREXNota1.CaixaEntrada"
                StrA += " and    #nvalor.CNPJCPFEmitente	= TORROREXNota1.CNPJCPFEmitente"
                StrA += " and    #nvalor.Serie           = TORROREXNota1.Serie"
                StrA += " and    #nvalor.Numero          = TORROREXNota1.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' RFDNFE rows are matched on CaixaEntrada and access key, so a document selected
                ' here loses its RFDNFE entry along with its header and items.
                StrA = "delete RFDNFE"
                StrA += " where	exists ( select 1 from #nvalor"
                StrA += " where  #nvalor.CaixaEntrada    = RFDNFE.CaixaEntrada"
                StrA += " and    #nvalor.ChaveAcessoNFE	= RFDNFE.ChaveAcessoNFE )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()


                ' #nImportaSPED selects stored model-55 entry documents of this Identificacao
                ' whose DataEmissao falls in the competence year and month and whose trimmed
                ' UsuarioImpSPED is 'NÃO_GERA_SPED'. They are removed whether or not the sheet
                ' contains them. The competence came from the first row's DataEntradaSaida but is
                ' compared here with DataEmissao.
                StrA = " select  CaixaEntrada, CNPJCPFEmitente, Serie, Numero, ChaveAcessoNFE"
                StrA += " into   #nImportaSPED"
                StrA += " from   TORROREXNota1 with (NOLOCK)"
                StrA += " where	isnull(TORROREXNota1.ModeloDocumento,'55') = '55' "
                StrA += " and    TORROREXNota1.TipoEntrada = 'X'"
                StrA += " and    year(TORROREXNota1.DataEmissao) = " + Aspas(DtReferencia)
                StrA += " and    month(TORROREXNota1.DataEmissao) = " + Aspas(Comp)
                StrA += " and    TORROREXNota1.CaixaEntrada = " + Aspas(Identificacao)
                StrA += " and	ltrim(rtrim(TORROREXNota1.UsuarioImpSPED)) =  'NÃO_GERA_SPED'"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = " delete TORROREXNota1Item"
                StrA += " where	exists ( select 1 from #nImportaSPED"
                StrA += " where  #nImportaSPED.CaixaEntrada	    = TORROREXNota1Item.CaixaEntrada"
                StrA += " and    #nImportaSPED.CNPJCPFEmitente	= TORROREXNota1Item.CNPJCPFEmitente"
                StrA += " and    #nImportaSPED.Serie				= TORROREXNota1Item.Serie"
                StrA += " and    #nImportaSPED.Numero			= TORROREXNota1Item.Numero )"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = " delete TORROREXNota1"
                StrA += " where	exists ( select 1 from #nImportaSPED"
                StrA += " where  #nImportaSPED.CaixaEntrada    = TORROREXNota1.CaixaEntrada"
                StrA += " and    #nImportaSPED.CNPJCPFEmitente = TORROREXNota1.CNPJCPFEmitente"
                StrA += " and    #nImportaSPED.Serie           = TORROREXNota1.Serie"
                StrA += " and    #nImportaSPED.Numero          = TORROREXNota1.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = "delete RFDNFE"
                StrA += " where	exists ( select 1 from #nImportaSPED"
                StrA += " where  #nImportaSPED.CaixaEntrada    = RFDNFE.CaixaEntrada"
                StrA += " and    #nImportaSPED.ChaveAcessoNFE	= RFDNFE.ChaveAcessoNFE )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()


                ' #nImportaComandoNFP selects every stored document of this Identificacao with
                ' DataEmissao in the competence and ComandoNFP = 'c', with no filter on model or
                ' direction. Its header, items and RFDNFE entries are then removed.
                StrA = " select  CaixaEntrada, CNPJCPFEmitente, Serie, Numero, ChaveAcessoNFE"
                StrA += " into   #nImportaComandoNFP"
                StrA += " from   TORROREXNota1 with (NOLOCK)"
                StrA += " where	Year(TORROREXNota1.DataEmissao) = " + Aspas(DtReferencia)
                StrA += " and    month(TORROREXNota1.DataEmissao) = " + Aspas(Comp)
                StrA += " and    TORROREXNota1.CaixaEntrada = " + Aspas(Identificacao)
                StrA += " and	ComandoNFP = 'c'"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = " delete TORROREXNota1Item"
                StrA += " where	exists ( select 1 from #nImportaComandoNFP"
                StrA += " where  #nImportaComandoNFP.CaixaEntrada	    = TORROREXNota1Item.CaixaEntrada"
                StrA += " and    #nImportaComandoNFP.CNPJCPFEmitente	= TORROREXNota1Item.CNPJCPFEmitente"
                StrA += " and    #nImportaComandoNFP.Serie				= TORROREXNota1Item.Serie"
                StrA += " and    #nImportaComandoNFP.Numero			= TORROREXNota1Item.Numero )"

                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = " delete TORROREXNota1"
                StrA += " where	exists ( select 1 from #nImportaComandoNFP"
                StrA += " where  #nImportaComandoNFP.CaixaEntrada    = TORROREXNota1.CaixaEntrada"
                StrA += " and    #nImportaComandoNFP.CNPJCPFEmitente = TORROREXNota1.CNPJCPFEmitente"
                StrA += " and    #nImportaComandoNFP.Serie           = TORROREXNota1.Serie"
                StrA += " and    #nImportaComandoNFP.Numero          = TORROREXNota1.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                StrA = "delete RFDNFE"
                StrA += " where	exists ( select 1 from #nImportaComandoNFP"
                StrA += " where  #nImportaComandoNFP.CaixaEntrada    = RFDNFE.CaixaEntrada"
                StrA += " and    #nImportaComandoNFP.ChaveAcessoNFE	= RFDNFE.ChaveAcessoNFE )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' Headers are inserted from #t with select distinct, which collapses the
                ' one-row-per-item staging into one row per document when its header columns agree
                ' across items. The not exists check skips any document still stored after the
                ' deletes above, so a model-55 document with an unchanged total keeps its stored
                ' version.
                StrA = "insert TORROREXNota1 ("
                StrA += "CaixaEntrada,"
                StrA += "CNPJCPFEmitente,"
                StrA += "CnpjCpf,"
                StrA += "Serie,"
                StrA += "Numero,"
                StrA += "DataEmissao,"
                StrA += "DataEntradaSaida,"
                StrA += "TipoEntrada,"
                StrA += "TipoSaida,"
                StrA += "ModeloDocumento,"
                StrA += "RazaoSocial,"
                StrA += "Endereco,"
                StrA += "Nro,"
                StrA += "Bairro,"
                StrA += "Cidade,"
                StrA += "CodigoCidade,"
                StrA += "CodigoPais,"
                StrA += "Pais,"
                StrA += "UF,"
                StrA += "CEP,"
                StrA += "IE,"
                StrA += "CFOP,"
                StrA += "NaturezaOperacao,"
                StrA += "BaseICMS,"
                StrA += "ValorICMS,"
                StrA += "BaseICMSSubs,"
                StrA += "ValorICMSSubs,"
                StrA += "TotalProduto,"
                StrA += "ValorFrete,"
                StrA += "ValorSeguro,"
                StrA += "ValorOutras,"
                StrA += "Desconto,"
                StrA += "TotalIPI,"
                StrA += "Valortotal,"
                StrA += "SemFreteTransp,"
                StrA += "IndicadorPagto,"
                StrA += "ComandoNFP,"
                StrA += "DtHrImportacao)"
                StrA += " select distinct "
                StrA += "CaixaEntrada,"
                StrA += "CNPJCPFEmitente,"
                StrA += "CnpjCpf,"
                StrA += "Serie,"
                StrA += "Numero,"
                StrA += "DataEmissao,"
                StrA += "DataEntradaSaida,"
                StrA += "TipoEntrada,"
                StrA += "TipoSaida,"
                StrA += "ModeloDocumento,"
                StrA += "RazaoSocial,"
                StrA += "Endereco,"
                StrA += "Nro,"
                StrA += "Bairro,"
                StrA += "Cidade,"
                StrA += "CodigoCidade,"
                StrA += "CodigoPais,"
                StrA += "Pais,"
                StrA += "UF,"
                StrA += "CEP,"
                StrA += "IE,"
                StrA += "CFOP,"
                StrA += "NaturezaOperacao,"
                StrA += "BaseICMS,"
                StrA += "ValorICMS,"
                StrA += "BaseICMSSubs,"
                StrA += "ValorICMSSubs,"
                StrA += "TotalProduto,"
                StrA += "ValorFrete,"
                StrA += "ValorSeguro,"
                StrA += "ValorOutras,"
                StrA += "Desconto,"
                StrA += "TotalIPI,"
                StrA += "ValorTotal,"
                StrA += "SemFreteTransp,"
                StrA += "IndicadorPagto,"
                StrA += "ComandoNFP,"
                StrA += "DtHrImportacao"
                StrA += " from #t"
                StrA += " where not exists (select 1 from TORROREXNota1 with (NOLOCK)"
                StrA += " where #t.CaixaEntrada =  TORROREXNota1.CaixaEntrada"
                StrA += " and #t.CNPJCPFEmitente =  TORROREXNota1.CNPJCPFEmitente"
                StrA += " and #t.Serie =  TORROREXNota1.Serie"
                StrA += " and #t.Numero =  TORROREXNota1.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' Items are inserted for staged documents that have no item stored under the same
                ' header key. The left join with Produtos, limited to this Identificacao, adds EAN
                ' (CB when EAN is null), description, NCM and unit; a product without a match
                ' leaves those four null. The staged ValorICMSItem and ValorICMSSubsItem go into
                ' the item table's ValorICMS and ValorICMSSubs.
                StrA = "insert TORROREXNota1Item ("
                StrA += "CaixaEntrada,"
                StrA += "CNPJCPFEmitente,"
                StrA += "Serie,"
                StrA += "Numero,"
                StrA += "Sequencial,"
                StrA += "OrigemMercadoria,"
                StrA += "Tributacao,"
                StrA += "IPI,"
                StrA += "TributacaoIPI,"
                StrA += "ValorIPI,"
                StrA += "Qtde,"
                StrA += "ValUni,"
                StrA += "ValTot,"
                StrA += "CFOPItem,"
                StrA += "ValorBaseICMS,"
                StrA += "ICMS,"
                StrA += "ValorICMS,"
                StrA += "ValorBaseICMSSubs,"
                StrA += "ValorICMSSubs,"
                StrA += "TipoItem,"
                StrA += "CodigoProduto,"
                StrA += "RateioOutras,"
                StrA += "ValorFreteItem,"
                StrA += "ValorSeguroItem,"
                StrA += "ValorOutrasItem,"
                StrA += "DescontoItem,"
                StrA += "UsoNFEntrada,"
                StrA += "EAN,"
                StrA += "Descricao,"
                StrA += "NCM,"
                StrA += "Unidade )"
                StrA += " select distinct "
                StrA += "#t.CaixaEntrada,"
                StrA += "CNPJCPFEmitente,"
                StrA += "Serie,"
                StrA += "Numero,"
                StrA += "Sequencial,"
                StrA += "#t.OrigemMercadoria,"
                StrA += "Tributacao,"
                StrA += "IPI,"
                StrA += "TributacaoIPI,"
                StrA += "ValorIPI,"
                StrA += "Qtde,"
                StrA += "ValUni,"
                StrA += "ValTot,"
                StrA += "CFOPItem,"
                StrA += "ValorBaseICMS,"
                StrA += "ICMS,"
                StrA += "ValorICMSItem,"
                StrA += "ValorBaseICMSSubs,"
                StrA += "ValorICMSSubsItem,"
                StrA += "#t.TipoItem,"
                StrA += "#t.CodigoProduto,"
                StrA += "RateioOutras,"
                StrA += "ValorFreteItem,"
                StrA += "ValorSeguroItem,"
                StrA += "ValorOutrasItem,"
                StrA += "DescontoItem,"
                StrA += "UsoNFEntrada,"
                StrA += "EAN = ISNULL(p.EAN,p.CB),"
                StrA += "p.Descricao, "
                StrA += "p.NCM,"
                StrA += "p.Unidade"
                StrA += " from #t left Join Produtos p on (#t.CodigoProduto = p.Produto and p.CaixaEntrada = " & Aspas(Identificacao) & ")"
                StrA += " where not exists (select 1 from TORROREXNota1Item with (NOLOCK)"
                StrA += " where #t.CaixaEntrada =  TORROREXNota1Item.CaixaEntrada"
                StrA += " and #t.CNPJCPFEmitente =  TORROREXNota1Item.CNPJCPFEmitente"
                StrA += " and #t.Serie =  TORROREXNota1Item.Serie"
                StrA += " and #t.Numero =  TORROREXNota1Item.Numero )"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' The commit makes all the deletes and inserts above visible at once.
                Tr.Commit()

            Else

                ' On any other origin, #b is an empty clone of Buffer_C400, built with a condition
                ' that is never true, so its columns match Buffer_C400 in name, type and order.
                ' The final insert ... select * relies on that order.
                StrA = " Select"
                StrA += " *"
                StrA += " into #b"
                StrA += " from Buffer_C400 (nolock)"
                StrA += " where 1 = 2"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' StrDbFunc holds ECF_FAB plus ECF_MOD of the current row, and StrDbFuncAux holds
                ' the same pair from the previous matching row. NumDoc, kept as a string, numbers
                ' the positive-rate rows of one pair in sequence.
                Dim StrDbFunc As String
                Dim StrDbFuncAux As String
                Dim StrLen400 As String
                Dim NumDoc As String
                StrDbFunc = ""
                StrDbFuncAux = ""
                StrLen400 = ""
                NumDoc = "0"

                For i = 0 To DataGridView2.Rows.Count - 1
                    ' The same CaixaEntrada filter as on the NF1 path; rows for other identifiers
                    ' are skipped.
                    If DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim = Identificacao Then

                        DataGridView2.FirstDisplayedScrollingRowIndex = i

                        ' Each matching row becomes one #b row with Status 'C', COD_MOD '2D',
                        ' C420_COD_TOT_PAR 0 and C460_NUM_DOC 0. The update that follows replaces
                        ' the totalizer code and the document number.
                        StrA = "insert #b ("
                        StrA += "Ano,"
                        StrA += "Mes,"
                        StrA += "ECF_FAB,"
                        StrA += "ECF_MOD,"
                        StrA += "ECF_CX,"
                        StrA += "C405_DT_DOC,"
                        StrA += "C405_CRZ,"
                        StrA += "C405_VL_BRT,"
                        StrA += "C470_COD_ITEM,"
                        StrA += "C470_VL_ITEM,"
                        StrA += "C470_CST_ICMS,"
                        StrA += "C470_CFOP,"
                        StrA += "C470_ALIQ_ICMS,"
                        StrA += "C470_VL_PIS,"
                        StrA += "C470_VL_COFINS,"

                        StrA += "CaixaEntrada,"
                        StrA += "C470_VL_BC_ICMS,"
                        StrA += "C470_VL_ICMS,"
                        StrA += "C481_CST_PIS,"
                        StrA += "C481_ALIQ_PIS,"
                        StrA += "C485_CST_COFINS,"
                        StrA += "C485_ALIQ_COFINS,"
                        StrA += "CodContribuicao,"
                        StrA += "NatRec,"
                        StrA += "C481_VL_BC_PIS,"
                        StrA += "C485_VL_BC_COFINS,"

                        StrA += "Status,"
                        StrA += "COD_MOD,"
                        StrA += "C420_COD_TOT_PAR,"
                        StrA += "C460_NUM_DOC,"
                        StrA += "CaixaEntradaMatriz "
                        StrA += ") values ("
                        StrA += Aspas(DataGridView2.Rows(i).Cells("Ano").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("Mes").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim) + ","
                        ' A non-numeric ECF_CX, including an empty cell, is stored as 1.
                        StrA += Aspas(IIf(IsNumeric(DataGridView2.Rows(i).Cells("ECF_CX").Value), DataGridView2.Rows(i).Cells("ECF_CX").Value, 1).ToString.Trim) + ","
                        StrA += SQLDate(DataGridView2.Rows(i).Cells("C405_DT_DOC").Value.ToString, "S", "smalldatetime") + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C405_VL_BRT").Value.ToString.Trim) + ","

                        StrA += Aspas(DataGridView2.Rows(i).Cells("C470_COD_ITEM").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_ITEM").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("C470_CST_ICMS").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("C470_CFOP").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_PIS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_COFINS").Value.ToString.Trim) + ","

                        StrA += Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_BC_ICMS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_ICMS").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("C481_CST_PIS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C481_ALIQ_PIS").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("C485_CST_COFINS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C485_ALIQ_COFINS").Value.ToString.Trim) + ","
                        StrA += Aspas(DataGridView2.Rows(i).Cells("CodContribuicao").Value.ToString.Trim) + ","
                        ' The NatRec column receives the grid's NatRecPis cell.
                        StrA += Aspas(DataGridView2.Rows(i).Cells("NatRecPis").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C481_VL_BC_PIS").Value.ToString.Trim) + ","
                        StrA += SQLDecimal(DataGridView2.Rows(i).Cells("C485_VL_BC_COFINS").Value.ToString.Trim) + ","

                        StrA += "'C',"
                        StrA += "'2D',"
                        StrA += "0,"
                        StrA += "0000,"
                        ' CaixaEntradaMatriz is the first 8 characters of the trimmed CaixaEntrada
                        ' padded to 14, so "01234567000189" gives "01234567".
                        StrA += Aspas(Mid(Trim(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString()).PadLeft(14, "0"c), 1, 8)) + ")"
                        SC1.CommandText = StrA
                        SC1.ExecuteNonQuery()
                        ' StrLen400 is the leading numeric part of the ICMS rate as text, because
                        ' Val stops at the first character it cannot read. A rate of "18" gives
                        ' "18".
                        StrDbFunc = DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim() + DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim()

                        StrLen400 = CStr(Val(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim))

                        ' StrLen400 is compared as a number. A positive rate with no previous
                        ' pair, or after a different pair, restarts NumDoc at 1. A positive rate
                        ' on the same pair adds 1, and a zero rate sets 0. Rows for one pair with
                        ' rates 18, 12, 0, 7 give 1, 2, 0, 1, and a new pair with rate 18 then
                        ' gives 1.
                        If StrDbFuncAux.Trim.Length = 0 And StrLen400 > 0 Then
                            NumDoc = 1
                        ElseIf StrDbFuncAux <> StrDbFunc And StrLen400 > 0 Then
                            NumDoc = 1
                        ElseIf StrDbFuncAux = StrDbFunc And StrLen400 > 0 Then
                            NumDoc = NumDoc + 1
                        Else
                            NumDoc = 0
                        End If

                        ' The update fills the remaining fields of the #b rows that match this
                        ' grid row on item code, value, CST, CFOP, ECF_FAB, ECF_MOD, date and CRZ.
                        ' Identical grid rows therefore update the same #b rows with the same
                        ' values.
                        StrA = "UPDATE #b set "
                        StrA += "ECF_FAB	                = " + Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim) + ","
                        StrA += "C405_CRO                = '1',"
                        StrA += "C405_NUM_COO_FIN        =" + SQLDecimal(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + ","
                        StrA += "C405_GT_FIN	            =" + SQLDecimal(DataGridView2.Rows(i).Cells("C405_VL_BRT").Value.ToString.Trim) + ","

                        ' For a positive rate, the totalizer code is '0', then NumDoc, then 'T',
                        ' then the last two characters of "00" plus the rate with commas removed,
                        ' then '00'. NumDoc 1 with rate "18" gives '01T1800', and NumDoc 2 with
                        ' rate "7" gives '02T0700'. A zero rate gives 'I1' when the CFOP is 5102
                        ' and 'F1' otherwise. The second pass rebuilds the same expression, so the
                        ' two must change together.
                        StrA += "C420_COD_TOT_PAR        = case	When " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + " > 0 " +
                                "                            then '0" + CStr(NumDoc) + "T" + Mid("00" + Replace(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim, ",", ""), Len("00" + Replace(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim, ",", "")) - 1).Replace("'", "''") + "00'" +
                                "                        when " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + " = 0 and " + Aspas(DataGridView2.Rows(i).Cells("C470_CFOP").Value.ToString.Trim) + "='5102'" +
                                "                             then 'I1'" +
                                "                            else 'F1'" +
                                "                            end,"

                        ' C420_NR_TOT is '0' followed by NumDoc for a positive rate, for example
                        ' '01', and '0' otherwise. C420_DESCR_NR_TOT follows the same rule with a
                        ' text label.
                        StrA += "C420_NR_TOT		    = case when " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + ">0" +
                                "                            then " + Aspas("0" & CStr(NumDoc)) +
                                "                            else '0'" +
                                "                            end,"

                        StrA += "C420_DESCR_NR_TOT   = case when " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + ">0" +
                                "                            then 'Descrição do nro. 0" & NumDoc & "'" +
                                "                            else ''" +
                                "                            end,"

                        ' These fields are fixed defaults for every row. C460_NUM_DOC takes the
                        ' CRZ value, replacing the 0 from the insert.
                        StrA += "C460_COD_SIT			    = '0',"
                        StrA += "C460_NUM_DOC			    =" + SQLDecimal(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + ","
                        StrA += "C470_VL_PIS				    = '0',"
                        StrA += "C470_VL_COFINS			    = '0',"
                        StrA += "C470_QTD				    = '1',"
                        StrA += "C470_QTD_CANC			    = '0',"
                        StrA += "C470_UNID				    = 'UN',"
                        StrA += "ColecaoErros			    = '',"
                        StrA += "C481_ALIQ_PIS_QUANT		    = '0',"
                        StrA += "C485_ALIQ_COFINS_QUANT	    = '0',"
                        StrA += "C481_QUANT_BC_PIS		    = '0',"
                        StrA += "C485_QUANT_BC_COFINS	    = '0',"
                        ' DescricaoECF and NCM come from the Produtos entry of this Identificacao
                        ' for the row's item code. The join with #b only multiplies rows, and
                        ' group by reduces them to one row per distinct value, so the subquery
                        ' yields null when the product is missing. DataHoraImportacao is the
                        ' server time of each update, unlike the single timestamp on the NF1 path.
                        StrA += "DescricaoECF			    = (Select Descricao " +
                                "                                    from Produtos p, #b b" +
                                "                                    Where(" + Aspas(DataGridView2.Rows(i).Cells("C470_COD_ITEM").Value.ToString.Trim()) + " = p.Produto and p.CaixaEntrada = " + Aspas(Identificacao) + ")" +
                                "                                    group by Descricao)," +
                        "DataHoraImportacao		    = Getdate(),"
                        StrA += "NCM						    = (Select p.NCM " +
                                "                                    from Produtos p, #b b" +
                                "                                    Where(" + Aspas(DataGridView2.Rows(i).Cells("C470_COD_ITEM").Value.ToString.Trim()) + " = p.Produto and p.CaixaEntrada = " + Aspas(Identificacao) + ")" +
                                "                                    group by p.NCM)," +
                        "SeqRecepcao				    = '1',"
                        ' CRO copies the row's stored C405_CRZ, and C470_COD_CTA is emptied so the
                        ' two account updates below can refill it.
                        StrA += "CRO						    = C405_CRZ,"
                        StrA += "C470_COD_CTA			    = ''"
                        StrA += "                        where #b.C470_COD_ITEM=" + Aspas(DataGridView2.Rows(i).Cells("C470_COD_ITEM").Value.ToString.Trim())

                        StrA += " and                      #b.C470_VL_ITEM = Convert(Decimal(12,2)," + SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_ITEM").Value.ToString.Trim) + ")"

                        StrA += " and                      #b.C470_CST_ICMS = " + Aspas(DataGridView2.Rows(i).Cells("C470_CST_ICMS").Value.ToString.Trim)
                        StrA += " and                      #b.C470_CFOP = " + Aspas(DataGridView2.Rows(i).Cells("C470_CFOP").Value.ToString.Trim)
                        StrA += " and                      #b.ECF_FAB = " + Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim)
                        StrA += " and                      #b.ECF_MOD = " + Aspas(DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim)
                        StrA += " and                      #b.C405_DT_DOC = " + SQLDate(DataGridView2.Rows(i).Cells("C405_DT_DOC").Value.ToString.Trim, "S", "smalldatetime")
                        StrA += " and                      #b.C405_CRZ= " + Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim)
                        ' The pair is remembered before the update runs, so the next row's NumDoc
                        ' is computed against this row even when this row's rate was zero.
                        StrDbFuncAux = DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim & DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim

                        Try

                            SC1.CommandText = StrA
                            SC1.ExecuteNonQuery()

                            ' Account codes are filled for all of #b, not only the row just
                            ' updated. They come first from RFDCFOP by CFOP when ContaContabilSped
                            ' is not empty, then from Produtos by item code for rows still empty,
                            ' so a CFOP account takes precedence over a product account. This
                            ' Produtos lookup is not limited to this Identificacao.
                            StrA = "UPDATE #b SET "
                            StrA += "C470_COD_CTA = c.ContaContabilSped "
                            StrA += "FROM RFDCFOP c with (NOLOCK) "
                            StrA += "WHERE c.CFOP = #b.C470_CFOP "
                            StrA += "AND	isnull(c.ContaContabilSped,'') <> ''"
                            SC1.CommandText = StrA
                            SC1.ExecuteNonQuery()

                            StrA = "UPDATE #b SET "
                            StrA += "C470_COD_CTA = p.ContaContabil "
                            StrA += "FROM Produtos p with (NOLOCK) "
                            StrA += "WHERE p.Produto = #b.C470_COD_ITEM "
                            StrA += "AND	isnull(#b.C470_COD_CTA,'') = ''"
                            SC1.CommandText = StrA
                            SC1.ExecuteNonQuery()
                        Catch ex As Exception
                            ' A failing row stops the save here as well. Rows already in #b never
                            ' reach Buffer_C400, because the copy comes last.
                            MsgBox("Erro Linha: " & CStr(i + 1) & " - " & ex.Message &
                                       vbNewLine & vbNewLine & StrA, vbCritical, "MENSAGEM")
                            Sucesso = False
                            GoTo Fim
                        End Try
                    End If
                Next

                ' This #t is a different table from the NF1 staging table. It sums C470_VL_ITEM
                ' per ECF_CX, ECF_FAB, CaixaEntrada, Ano, Mes, totalizer code and CRZ over rows
                ' with Status 'C', which includes every row inserted above.
                StrA = "select				ECF_CX,	ECF_FAB ,CaixaEntrada ,Ano, Mes, sum(C470_VL_ITEM) as C470_VL_ITEM_Total,C420_COD_TOT_PAR,C405_CRZ "
                StrA += "into				#t "
                StrA += "From				#b b "
                StrA += "where				b.Status='C'  "
                StrA += "group by			ECF_CX,ECF_FAB,CaixaEntrada,Ano,Mes,C420_COD_TOT_PAR,C405_CRZ "
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()

                ' The counters are reset so that the second pass produces the same NumDoc sequence
                ' as the first. It therefore rebuilds the same totalizer codes that are used to
                ' look up the sums in #t.
                StrDbFuncAux = ""
                NumDoc = "0"


                For i = 0 To DataGridView2.Rows.Count - 1
                    If DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim = Identificacao Then

                        DataGridView2.FirstDisplayedScrollingRowIndex = i

                        StrDbFunc = DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim + DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim
                        StrLen400 = CStr(Val(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim))

                        If StrDbFuncAux.Trim.Length = 0 And StrLen400 > 0 Then
                            NumDoc = 1
                        ElseIf StrDbFuncAux <> StrDbFunc And StrLen400 > 0 Then
                            NumDoc = 1
                        ElseIf StrDbFuncAux = StrDbFunc And StrLen400 > 0 Then
                            NumDoc = NumDoc + 1
                        Else
                            NumDoc = 0
                        End If


                        ' C420_VLR_ACUM_TOT takes the #t sum for the row's ECF_FAB, CRZ,
                        ' CaixaEntrada, Ano, Mes and rebuilt totalizer code. The join with #b
                        ' repeats that sum, and distinct reduces it to one value. Items of 10.00
                        ' and 15.50 under '01T1800' on one CRZ give 25.50.
                        StrA = "UPDATE #b set "
                        StrA += "C420_VLR_ACUM_TOT=("
                        StrA += "    Select distinct C470_vl_Item_total"
                        StrA += "            from #t t, #b b    "
                        StrA += "            Where " + Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim) + "= t.ECF_FAB   "
                        StrA += "            and " + Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + "= t.C405_CRZ   "
                        StrA += "            and " + Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + "= t.CaixaEntrada   "
                        StrA += "            and " + Aspas(DataGridView2.Rows(i).Cells("Ano").Value.ToString.Trim) + "= t.Ano "
                        StrA += "            and " + Aspas(DataGridView2.Rows(i).Cells("Mes").Value.ToString.Trim) + "= t.Mes"
                        StrA += "            and     case	When " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + " > 0 " +
                                "                            then '0" + CStr(NumDoc) + "T" + Mid("00" + Replace(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim, ",", ""), Len("00" + Replace(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim, ",", "")) - 1).Replace("'", "''") + "00'" +
                                "                        when " + SQLDecimal(DataGridView2.Rows(i).Cells("C470_ALIQ_ICMS").Value.ToString.Trim) + " = 0 and " + Aspas(DataGridView2.Rows(i).Cells("C470_CFOP").Value.ToString.Trim) + "='5102'" +
                                "                             then 'I1'" +
                                "                            else 'F1'" +
                                "                            end = t.C420_COD_TOT_PAR),"

                        ' C460_VL_DOC, and C460_VL_DOC_BRT below, add the #t sums over every
                        ' totalizer code for the same ECF_FAB, CRZ, CaixaEntrada, Ano and Mes. For
                        ' example, 25.50 under '01T1800' plus 4.00 under 'F1' gives 29.50. ECF_CX
                        ' is not filtered, so sums for every ECF_CX value are included.
                        StrA += "C460_VL_DOC				=(select sum(C470_vl_Item_total) "
                        StrA += "                                from #t t"
                        StrA += "                                Where(" + Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim) + "= t.ECF_FAB "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + "= t.C405_CRZ "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + "= t.CaixaEntrada "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("Ano").Value.ToString.Trim) + "= t.Ano "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("Mes").Value.ToString.Trim) + "= t.Mes)), "

                        StrA += "C460_VL_DOC_BRT			=(select sum(C470_vl_Item_total) "
                        StrA += "                                from #t t "
                        StrA += "                                Where(" + Aspas(DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim) + "= t.ECF_FAB "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim) + "= t.C405_CRZ "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.PadLeft(14, "0"c).Trim) + "= t.CaixaEntrada "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("Ano").Value.ToString.Trim) + "= t.Ano "
                        StrA += "                                and " + Aspas(DataGridView2.Rows(i).Cells("Mes").Value.ToString.Trim) + "= t.Mes)) "

                        ' This update matches #b rows on item code, value, CST, CFOP and CRZ only;
                        ' unlike the first pass, it does not compare ECF_FAB, ECF_MOD or the date.
                        StrA += "where                     #b.C470_COD_ITEM=" + Aspas(DataGridView2.Rows(i).Cells("C470_COD_ITEM").Value.ToString.Trim())

                        StrA += " and                      #b.C470_VL_ITEM = Convert(Decimal(12,2)," + SQLDecimal(DataGridView2.Rows(i).Cells("C470_VL_ITEM").Value.ToString.Trim) + ")"

                        StrA += " and                      #b.C470_CST_ICMS=" + Aspas(DataGridView2.Rows(i).Cells("C470_CST_ICMS").Value.ToString.Trim)
                        StrA += " and                      #b.C470_CFOP=" + Aspas(DataGridView2.Rows(i).Cells("C470_CFOP").Value.ToString.Trim)
                        StrA += " and                      #b.C405_CRZ= " + Aspas(DataGridView2.Rows(i).Cells("C405_CRZ").Value.ToString.Trim)
                        StrDbFuncAux = DataGridView2.Rows(i).Cells("ECF_FAB").Value.ToString.Trim & DataGridView2.Rows(i).Cells("ECF_MOD").Value.ToString.Trim
                        Try

                            SC1.CommandText = StrA
                            SC1.ExecuteNonQuery()

                        Catch ex As Exception
                            MsgBox("Erro Linha: " & CStr(i + 1) & " - " & ex.Message &
                                       vbNewLine & vbNewLine & StrA, vbCritical, "MENSAGEM")
                            Sucesso = False
                            GoTo Fim
                        End Try


                    End If
                Next

                ' The finished #b rows are copied into Buffer_c400 in one statement. This path has
                ' no explicit transaction, so Buffer_c400 changes only here, and a failure before
                ' this line leaves it untouched.
                StrA = "Insert into Buffer_c400 select * from #b"
                SC1.CommandText = StrA
                SC1.ExecuteNonQuery()


            End If


            ' This method only ever sets Sucesso to False, so whether the message appears depends
            ' on the value Sucesso held on entry.
            If Sucesso Then
                MsgBox("Importação Concluída Com Sucesso!", vbExclamation, "MENSAGEM")
            End If

            ' Closes the form through its own close handler, passing along the click's sender and
            ' arguments.
            Call btnFechar_Click(sender, e)
' GoTo jumps here after a row error, skipping the success message and the close and falling
' through to Finally.
Fim:

        Catch oExcept As OleDbException
            ' Database errors show the provider's message, and any other exception shows its own
            ' message. Both set Sucesso to False, and Exit Sub still runs Finally.
            MsgBox("Aviso do Banco de Dados: " & oExcept.Message, vbCritical, "MENSAGEM")
            Sucesso = False
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Sucesso = False
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including row errors and the Exit Sub paths.
            ' Closing also rolls back an NF1 transaction that was begun but not committed.
            If Bd.State = ConnectionState.Open Then Bd.Close()
        End Try


    End Sub

End Class
