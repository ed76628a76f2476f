' Converts lists of invoice installments between three forms: the XML document's dup elements, a
' flat text form, and editable DataGridView grids. It also builds a fixed grid for coupon records
' and includes two small value helpers. The flat text holds one record per installment, with the
' records joined by "*" and the fields inside a record separated by ";".
' FaturaExtrairDoXMLMontarString produces that text from XML, FaturaFormataDataGridFaturas splits
' it into grid rows, and FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE reads those rows back
' into text. The reading step relies on the grid having the five named columns and no empty
' new-row line.
Imports System.Xml

Partial Public Class TORROREXMonitorFuncoes

#Region "Funções de Formatação"
#Region "Formata DataGrid ECF Pedido Cupom"
    ''' <summary>
    ''' Rebuilds the grid from scratch as 50 blank rows, then fills row i from record i of the
    ''' "*"-separated text. Only the first 50 records are used. A record is shown only if it has
    ''' exactly three ";" fields, so a malformed record leaves its row blank rather than shifting
    ''' later records up. Each value is upper-cased and trimmed, so "cf; 1 ;99" shows as "CF", "1",
    ''' "99".
    ''' </summary>
    Public Sub FormataDataGridECFCupons(ByRef DataGridECFCupons As System.Windows.Forms.DataGridView, ByVal ECFCupons As String)

        DataGridECFCupons.Columns.Clear()

        DataGridECFCupons.Columns.Add("mod", "Modelo Docto.")
        DataGridECFCupons.Columns("mod").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridECFCupons.Columns("mod").Width = 94
        DataGridECFCupons.Columns("mod").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridECFCupons.Columns.Add("nECF", "Num. Seq. ECF")
        DataGridECFCupons.Columns("nECF").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridECFCupons.Columns("nECF").Width = 103
        DataGridECFCupons.Columns("nECF").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridECFCupons.Columns.Add("nCOO", "Numero COO")
        DataGridECFCupons.Columns("nCOO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridECFCupons.Columns("nCOO").Width = 105
        DataGridECFCupons.Columns("nCOO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim EstiloAlternado As System.Windows.Forms.DataGridViewCellStyle
        Dim NewRow(2) As String

        NewRow(0) = ""
        NewRow(1) = ""
        NewRow(2) = ""

        ' The 50 rows exist before parsing, so every index from 0 to 49 used below is valid.
        For i As Integer = 1 To 50
            DataGridECFCupons.Rows.Add(NewRow)
        Next

        If ECFCupons.Trim.Length <> 0 Then
            Dim ECFCupons2 As String() = ECFCupons.Split("*")

            For i As Integer = 0 To ECFCupons2.Length - 1 Step 1
                If i <= 49 Then
                    Dim ECFCupons3 As String() = CType(ECFCupons2(i), String).Split(";")
                    If ECFCupons3.Length = 3 Then
                        For j As Integer = 0 To ECFCupons3.Length - 1 Step 1
                            If j = 0 Then
                                DataGridECFCupons.Rows(i).Cells("mod").Value = CType(ECFCupons3(j), String).ToUpper.Trim
                            ElseIf j = 1 Then
                                DataGridECFCupons.Rows(i).Cells("nECF").Value = CType(ECFCupons3(j), String).ToUpper.Trim
                            ElseIf j = 2 Then
                                DataGridECFCupons.Rows(i).Cells("nCOO").Value = CType(ECFCupons3(j), String).ToUpper.Trim
                            End If
                        Next
                    End If

                End If
            Next
        End If

        ' Atribui valores as diversas propriedades do DataGrid
        DataGridECFCupons.DefaultCellStyle.NullValue = ""

        ' Propriedades Padrões do datagrid
        DataGridECFCupons.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Turning off the add-row line keeps the row count at exactly 50, and the grid stays
        ' editable because ReadOnly is False below.
        DataGridECFCupons.AllowUserToAddRows = False
        DataGridECFCupons.AllowUserToDeleteRows = False
        DataGridECFCupons.AllowUserToResizeColumns = True
        DataGridECFCupons.AllowUserToResizeRows = False
        EstiloAlternado = New System.Windows.Forms.DataGridViewCellStyle
        EstiloAlternado.BackColor = Color.FromArgb(216, 228, 248)
        DataGridECFCupons.AlternatingRowsDefaultCellStyle = EstiloAlternado
        DataGridECFCupons.MultiSelect = False
        DataGridECFCupons.ReadOnly = False
        DataGridECFCupons.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridECFCupons.RowHeadersVisible = False

    End Sub

#End Region

#Region "Função FaturaExtrairDoXMLMontarString"
    ''' <summary>
    ''' Builds one text record per dup element, read from its direct children nDup, dVenc and vDup.
    ''' An element missing any of the three is skipped. Records are joined with " * ". For example,
    ''' nDup "001", a parseable dVenc and vDup "150.00" give "Nr 001; Vc dd/MM/yyyy; R$150.00; TP;
    ''' DS", with the TP and DS fields left empty. An empty string is returned when nothing
    ''' qualifies.
    ''' </summary>
    Public Function FaturaExtrairDoXMLMontarString(ByVal ConteudoXML As String) As String
        Dim FaturaMontada As String = ""
        Dim strMontarFaturaString As String = ""

        Dim docXMLFatura As New XmlDocument
        Dim nodesFatura As XmlNodeList

        ' With no resolver, external resources referenced by the XML are not fetched while
        ' loading. Malformed XML makes LoadXml throw.
        docXMLFatura.XmlResolver = Nothing
        docXMLFatura.LoadXml(ConteudoXML)

        ' Matches dup elements at any depth in the document, not only under one parent.
        nodesFatura = docXMLFatura.GetElementsByTagName("dup")

        For i As Integer = 0 To (nodesFatura.Count - 1) Step 1
            Dim strNumeroFatura As String = ""
            Dim strVencimentoFatura As String = ""
            Dim strValorFatura As String = ""
            Dim strStringFatura As String = ""

            For j As Integer = 0 To (nodesFatura(i).ChildNodes.Count - 1) Step 1
                If nodesFatura(i).ChildNodes(j).Name = "nDup" Then
                    strNumeroFatura = nodesFatura(i).ChildNodes(j).InnerText.Trim
                ElseIf nodesFatura(i).ChildNodes(j).Name = "dVenc" Then
                    strVencimentoFatura = nodesFatura(i).ChildNodes(j).InnerText.Trim
                ElseIf nodesFatura(i).ChildNodes(j).Name = "vDup" Then
                    strValorFatura = nodesFatura(i).ChildNodes(j).InnerText.Trim
                End If
            Next

            If (strNumeroFatura.Trim.Length <> 0) And (strVencimentoFatura.Trim.Length <> 0) And (strValorFatura.Trim.Length <> 0) Then
                strStringFatura += "Nr " & strNumeroFatura & "; "
                ' CDate parses with the current culture and throws if dVenc is not a recognisable
                ' date.
                strStringFatura += "Vc " & Format(CDate(strVencimentoFatura), "dd/MM/yyyy") & "; "
                strStringFatura += "R$" & strValorFatura & "; "
                strStringFatura += "TP" & "; "
                strStringFatura += "DS"

                If strMontarFaturaString.Trim.Length <> 0 Then
                    strMontarFaturaString += " * "
                End If

                strMontarFaturaString += strStringFatura
            End If
        Next

        FaturaMontada = strMontarFaturaString

        Return FaturaMontada
    End Function
#End Region

#Region "Função ProcessosReferenciadosExtrairDoXMLMontarString"
    ''' <summary>
    ''' Like the installment extractor but for procRef elements. Only nProc is required, and missing
    ''' indProc or tpAto become empty fields. Fields are joined with ";" and records with "*", both
    ''' without spaces. For example, nProc "123" and indProc "0" with no tpAto give "123;0;".
    ''' </summary>
    Public Function ProcessosReferenciadosExtrairDoXMLMontarString(ByVal ConteudoXML As String) As String
        Dim ProcessoReferenciadoMontado As String = ""
        Dim strMontarProcessoReferenciadoString As String = ""

        Dim docXMLProcessoReferenciado As New XmlDocument
        Dim nodesProcessoReferenciado As XmlNodeList

        docXMLProcessoReferenciado.XmlResolver = Nothing
        docXMLProcessoReferenciado.LoadXml(ConteudoXML)

        nodesProcessoReferenciado = docXMLProcessoReferenciado.GetElementsByTagName("procRef")

        For i As Integer = 0 To (nodesProcessoReferenciado.Count - 1) Step 1
            Dim strNumeroProcessoReferenciado As String = ""
            Dim strIndicadorOrigemProcReferenciado As String = ""
            Dim strTipoAtoConcessorio As String = ""
            Dim strProcessoReferenciado As String = ""

            For j As Integer = 0 To (nodesProcessoReferenciado(i).ChildNodes.Count - 1) Step 1
                If nodesProcessoReferenciado(i).ChildNodes(j).Name = "nProc" Then
                    strNumeroProcessoReferenciado = nodesProcessoReferenciado(i).ChildNodes(j).InnerText.Trim
                ElseIf nodesProcessoReferenciado(i).ChildNodes(j).Name = "indProc" Then
                    strIndicadorOrigemProcReferenciado = nodesProcessoReferenciado(i).ChildNodes(j).InnerText.Trim
                ElseIf nodesProcessoReferenciado(i).ChildNodes(j).Name = "tpAto" Then
                    strTipoAtoConcessorio = nodesProcessoReferenciado(i).ChildNodes(j).InnerText.Trim
                End If
            Next

            If (strNumeroProcessoReferenciado.Trim.Length <> 0) Then
                strProcessoReferenciado += strNumeroProcessoReferenciado & ";"
                strProcessoReferenciado += strIndicadorOrigemProcReferenciado & ";"
                strProcessoReferenciado += strTipoAtoConcessorio

                If strMontarProcessoReferenciadoString.Trim.Length <> 0 Then
                    strMontarProcessoReferenciadoString += "*"
                End If

                strMontarProcessoReferenciadoString += strProcessoReferenciado
            End If
        Next

        ProcessoReferenciadoMontado = strMontarProcessoReferenciadoString

        Return ProcessoReferenciadoMontado
    End Function
#End Region

#Region "Função FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE"
    ''' <summary>
    ''' Reads every grid row back into the installment text format, keeping only rows whose number,
    ''' due date and value are non-blank. The function has no declared return type, so it returns an
    ''' Object holding a String. Every cell of the five named columns must be non-Nothing, because
    ''' ToString is called on each one. The blank rows added by FaturaFormataDataGridFaturas meet
    ''' this requirement.
    ''' </summary>
    Public Function FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE(ByRef DataGridFaturas As System.Windows.Forms.DataGridView, ByVal NumeroNFE As String, ByVal Opcao As String)
        Dim FaturaMontada As Object = ""
        Dim strNumeroFatura As String = ""
        Dim strVencimentoFatura As String = ""
        Dim strValorFatura As String
        Dim strIndTitulo As String
        Dim strDescricao As String

        strValorFatura = ""
        strIndTitulo = ""
        strDescricao = ""

        For i As Integer = 0 To DataGridFaturas.Rows.Count - 1 Step 1
            strNumeroFatura = DataGridFaturas.Rows(i).Cells("Numero").Value.ToString.Trim
            strVencimentoFatura = DataGridFaturas.Rows(i).Cells("Vencimento").Value.ToString.Trim
            strValorFatura = DataGridFaturas.Rows(i).Cells("Valor").Value.ToString.Trim
            ' Only the first two characters of the title type are kept.
            strIndTitulo = Mid(DataGridFaturas.Rows(i).Cells("IND_TIT").Value.ToString.Trim, 1, 2)
            strDescricao = DataGridFaturas.Rows(i).Cells("Descricao").Value.ToString.Trim

            Dim strStringFatura As String = ""

            If (strNumeroFatura.Trim.Length <> 0) And (strVencimentoFatura.Trim.Length <> 0) And (strValorFatura.Trim.Length <> 0) Then
                ' Opcao "T" swaps the placeholder NNFE, in any letter case, for the real number,
                ' so "nnfe/1" with NumeroNFE "123" becomes "123/1". Opcao "V" goes the other way
                ' when Val of both texts matches: Val("123/1") is 123, so "123/1" becomes
                ' "NNFE/1". Any other Opcao leaves the number as typed.
                If (Opcao = "T") And (strNumeroFatura.ToUpper.IndexOf("NNFE".ToUpper) >= 0) Then
                    strNumeroFatura = strNumeroFatura.ToUpper.Replace("NNFE".ToUpper, NumeroNFE)
                ElseIf (Opcao = "V") And (Val(strNumeroFatura) = Val(NumeroNFE)) Then
                    strNumeroFatura = strNumeroFatura.ToUpper.Replace(NumeroNFE, "NNFE".ToUpper)
                Else
                    strNumeroFatura = strNumeroFatura
                End If

                strStringFatura += "Nr " & strNumeroFatura & "; "
                strStringFatura += "Vc " & Format(CDate(strVencimentoFatura), "dd/MM/yyyy") & "; "
                strStringFatura += "R$" & strValorFatura & "; "
                ' Unlike the XML extractor, TP and DS carry values here, written directly after
                ' the prefix with no space, for example "TP01; DSABC".
                strStringFatura += "TP" & strIndTitulo & "; "
                strStringFatura += "DS" & strDescricao

                If FaturaMontada.Trim.Length <> 0 Then
                    FaturaMontada = FaturaMontada & " * "
                End If

                FaturaMontada = FaturaMontada & strStringFatura
            End If
        Next

        Return FaturaMontada
    End Function
#End Region

#Region "Formata DataGrid Faturas"
    ''' <summary>
    ''' Recreates five columns and at least 12 blank rows, then splits the "*"-separated text into
    ''' records and the ";"-separated fields of each record. Field positions are fixed: number, due
    ''' date, value, title type, description. Each field's prefix is removed from the upper-cased
    ''' text. A record with more than five fields is skipped, and one with fewer fills only the
    ''' fields it has.
    ''' </summary>
    Public Sub FaturaFormataDataGridFaturas(ByRef DataGridFaturas As System.Windows.Forms.DataGridView, ByVal Faturas As String)

        DataGridFaturas.Columns.Clear()

        DataGridFaturas.Columns.Add("Numero", "Numero")
        DataGridFaturas.Columns("Numero").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridFaturas.Columns("Numero").Width = 103
        DataGridFaturas.Columns("Numero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridFaturas.Columns.Add("IND_TIT", "Tipo de Titulo")
        DataGridFaturas.Columns("IND_TIT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridFaturas.Columns("IND_TIT").Width = 60
        DataGridFaturas.Columns("IND_TIT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridFaturas.Columns.Add("Descricao", "Descrição")
        DataGridFaturas.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridFaturas.Columns("Descricao").Width = 103
        DataGridFaturas.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridFaturas.Columns.Add("Vencimento", "Vencimento")
        DataGridFaturas.Columns("Vencimento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridFaturas.Columns("Vencimento").Width = 98
        DataGridFaturas.Columns("Vencimento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridFaturas.Columns.Add("Valor", "Valor")
        DataGridFaturas.Columns("Valor").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridFaturas.Columns("Valor").Width = 102
        DataGridFaturas.Columns("Valor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim NewRow(4) As String

        NewRow(0) = ""
        NewRow(1) = ""
        NewRow(2) = ""
        NewRow(3) = ""
        NewRow(4) = ""

        ' This is disabled before any rows are added so that no new-row line exists. Without that
        ' line, Rows.Count counts only real rows, which the extra-row loop below depends on. It
        ' also keeps the reader function from meeting a row whose cells are Nothing.
        DataGridFaturas.AllowUserToAddRows = False

        For i As Integer = 1 To 12
            DataGridFaturas.Rows.Add(NewRow)
        Next

        If Faturas.Trim.Length <> 0 Then
            Dim Faturas2 As String() = Faturas.Split("*")

            For i As Integer = 0 To Faturas2.Length - 1 Step 1
                ' Grows the grid to one row per record. With 15 records, j runs from 13 to 15 and
                ' adds 3 rows. On later passes the count already covers every record, so the loop
                ' adds nothing.
                For j As Integer = DataGridFaturas.Rows.Count + 1 To Faturas2.Length Step 1
                    DataGridFaturas.Rows.Add(NewRow)
                Next

                ' Only the first 12 records are written into cells, so rows added for records
                ' beyond that stay blank.
                If i <= 11 Then
                    Dim Faturas3 As String() = CType(Faturas2(i), String).Split(";")

                    If Faturas3.Length <= 5 Then
                        For j As Integer = 0 To Faturas3.Length - 1 Step 1
                            If j = 0 Then
                                DataGridFaturas.Rows(i).Cells("Numero").Value = CType(Faturas3(j), String).ToUpper.Replace("NR", "").Trim
                            ElseIf j = 1 Then
                                ' The due date is parsed and reformatted, so a text that is not a
                                ' date makes CDate throw.
                                DataGridFaturas.Rows(i).Cells("Vencimento").Value = Format(CDate(CType(Faturas3(j), String).ToUpper.Replace("VC", "").Trim), "dd/MM/yyyy")
                            ElseIf j = 2 Then
                                DataGridFaturas.Rows(i).Cells("Valor").Value = CType(Faturas3(j), String).ToUpper.Replace("R$", "").Trim.Replace("TP", "")
                            ElseIf j = 3 Then
                                DataGridFaturas.Rows(i).Cells("IND_TIT").Value = CType(Faturas3(j), String).ToUpper.Replace("TP", "").Trim
                            ElseIf j = 4 Then
                                DataGridFaturas.Rows(i).Cells("Descricao").Value = CType(Faturas3(j), String).ToUpper.Replace("DS", "").Trim
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub

#End Region
#End Region

#Region "Funções Diversas"
    ''' <summary>
    ''' With Trocar set, replaces the five XML special characters with entities, so "&lt;a&gt;"
    ''' becomes "&amp;lt;a&amp;gt;" and an apostrophe becomes "&amp;#39;". Otherwise the text is
    ''' returned untouched.
    ''' </summary>
    Public Function ParseCharXML(ByVal Dado As String, ByVal Trocar As Boolean) As String

        If Trocar = True Then
            ' "&" must be replaced first. Otherwise the "&" inside the entities added below would
            ' be escaped again, turning "&lt;" into "&amp;lt;".
            Dado = Dado.Replace("&", "&amp;")
            Dado = Dado.Replace("<", "&lt;")
            Dado = Dado.Replace(">", "&gt;")
            Dado = Dado.Replace("""", "&quot;")
            Dado = Dado.Replace("'", "&#39;")

            ' Line breaks are removed rather than escaped, e.g. "a<b" + vbCrLf + "c" becomes
            ' "a&lt;bc".
            Dado = Dado.Replace(vbCr, "")
            Dado = Dado.Replace(vbLf, "")
        End If

        Return Dado
    End Function

    ''' <summary>
    ''' Maps the exact letters "N" to "3" and "S" to "1". The comparison is case-sensitive, so "n",
    ''' "" or an already numeric value are returned as given.
    ''' </summary>
    Public Function AjustaLegadoOptanteSimplesNacional(ByVal OptanteSimplesNacional As String) As String
        If OptanteSimplesNacional = "N" Then
            Return "3"
        ElseIf OptanteSimplesNacional = "S" Then
            Return "1"
        End If

        Return OptanteSimplesNacional
    End Function
#End Region

End Class
