' Writes one R-4010 event (root Reinf, event evtRetPF) for a single beneficiary to an XML file,
' then hands that file to a helper and loads the result into XMLEvt. Header values come from class
' fields such as ID, indRetif, perApur and cpfBenef. Every repeating group comes from a
' BuscaRegistros call that refills a shared DataSet field just before the loop that reads it.
' Child lookups are keyed by the Sequencial of each enclosing row, so the nesting of the loops
' mirrors the nesting of the XML elements. Each WriteStartElement is matched by a WriteEndElement
' in the same branch, which keeps the tree balanced.
Imports System.Xml
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class R4010Funcoes
    ''' <summary>
    ''' Returns True on success. The function declares no type, so the result is an Object holding a
    ''' Boolean. Any failure surfaces as an exception, never as False. MySettingsPathNFeXML is the
    ''' target folder and should not end in a backslash, because one is added below. GCD and
    ''' Centralizador are only passed on to the helper that is built after the file is written.
    ''' </summary>
    Public Function GeraR4010XML(ByVal MySettingsPathNFeXML As String, ByVal GCD As String, ByVal Centralizador As String)
        Dim NomeArquivoXML As String = MySettingsPathNFeXML + "\Reinf_eve_R4010.xml"
        ' The signed name is identical to the plain name. The helper therefore receives the same
        ' path as both input and output, and XMLEvt is read back from that single path.
        Dim NomeArquivoXMLAssinado As String = MySettingsPathNFeXML + "\Reinf_eve_R4010.xml"
        GeraR4010XML = True
        ' Declared outside the Try so the Catch block can still reach it and close a partly
        ' written file.
        Dim writer As XmlTextWriter = Nothing

        Try
            '********************************************************
            ' Aqui começa a gravação do Arquivo XML
            '********************************************************
            writer = New XmlTextWriter(NomeArquivoXML, Nothing)

            ' Escreve o documento xml
            writer.WriteStartDocument()

            ' Nomeia o no principal do xml
            writer.WriteStartElement("Reinf")
            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt4010PagtoBeneficiarioPF/v2_01_02")
            writer.WriteStartElement("evtRetPF")
            ' The attribute is the text "ID" followed by the class field, so a field of "123"
            ' gives "ID123". The bare field is passed to the helper later.
            writer.WriteAttributeString("id", "ID" + ID)

            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("indRetif", indRetif)
            ' The receipt number is written only when indRetif is "2" and nrRecibo is not blank.
            ' VB's And evaluates both sides, so nrRecibo must not be Nothing even when indRetif is
            ' something else.
            If indRetif = "2" And Not nrRecibo.Trim.Length = 0 Then
                writer.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' perApur is a string parsed by CDate under the current culture, and only its year and
            ' month are kept. An unparseable value throws and ends in the Catch.
            writer.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            writer.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            writer.WriteElementString("procEmi", "1")
            writer.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            writer.WriteEndElement() '  ideEvento

            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Mid keeps the first eight characters, so "12345678000199" becomes "12345678". A
            ' shorter value is written whole.
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement() '  ideContri

            writer.WriteStartElement("ideEstab")
            writer.WriteElementString("tpInscEstab", tpInscEstab)
            writer.WriteElementString("nrInscEstab", nrInscEstab)
            ' ideBenef stays open across the dependants, payments and health groups. It is closed
            ' only after all of them, near the end of the method.
            writer.WriteStartElement("ideBenef")
            ' Exactly one identity element is written: cpfBenef when it is non-blank, otherwise
            ' nmBenef. ideEvtAdic can appear only beside a CPF, never beside a name.
            If cpfBenef.Trim.Length > 0 Then
                writer.WriteElementString("cpfBenef", cpfBenef)
            End If
            If cpfBenef.Trim.Length = 0 Then
                writer.WriteElementString("nmBenef", nmBenef)
            End If
            If cpfBenef.Trim.Length > 0 Then
                If ideEvtAdic.Trim.Length > 0 Then
                    writer.WriteElementString("ideEvtAdic", ideEvtAdic)
                End If
            End If
            ' Fills DataSetIdeDep, and the loop reads its Tables(0). The lookup must therefore
            ' leave a table even when there are no dependants; zero rows simply write no ideDep.
            BuscaRegistroIDR4010IdeDep()
            For Each dRow As DataRow In DataSetIdeDep.Tables(0).Rows
                writer.WriteStartElement("ideDep")
                writer.WriteElementString("cpfDep", dRow("cpfDep").ToString.Trim)
                writer.WriteElementString("relDep", dRow("relDep").ToString.Trim)
                ' descrDep is optional and is left out when blank, while cpfDep and relDep are
                ' always written, even if empty.
                If dRow("descrDep").ToString.Trim.Length > 0 Then
                    writer.WriteElementString("descrDep", dRow("descrDep").ToString.Trim)
                End If
                writer.WriteEndElement() ' ideDep
            Next
            ' DataSetIdePgto is not refilled inside its own loop, but every inner DataSet is
            ' refilled once per parent row. Each inner loop therefore sees only the children of
            ' its current parent.
            BuscaRegistrosIDR4010IdePgto()
            For Each dRowIdePgto As DataRow In DataSetIdePgto.Tables(0).Rows
                ' This payment row's key. Every lookup nested below starts from it.
                Dim Sequencial As String = dRowIdePgto("Sequencial").ToString.Trim

                writer.WriteStartElement("idePgto")
                writer.WriteElementString("natRend", dRowIdePgto("natRend").ToString.Trim)
                If dRowIdePgto("observ").ToString.Trim.Length > 0 Then
                    writer.WriteElementString("observ", dRowIdePgto("observ").ToString.Trim)
                End If
                ' The deeper lookups take this Sequencial together with SequencialInfoPgto and
                ' further sequences. Each child set is thus keyed by the whole chain of enclosing
                ' rows.
                BuscaRegistrosIDR4010InfoPgto(Sequencial)
                For Each dRowInfoPgto As DataRow In DataSetInfoPgto.Tables(0).Rows
                    Dim SequencialInfoPgto As String = dRowInfoPgto("Sequencial").ToString.Trim
                    writer.WriteStartElement("infoPgto")
                    ' dtFG is run through CDate on the trimmed text and written as year-month-day.
                    ' A blank or unparseable date throws.
                    writer.WriteElementString("dtFG", Format(CDate(dRowInfoPgto("dtFG").ToString.Trim), "yyyy-MM-dd"))
                    ' indDecTerc, and indRRA below, are written only when the value is "S". Any
                    ' other value, including blank, leaves the element out.
                    If dRowInfoPgto("indDecTerc").ToString.Trim = "S" Then
                        writer.WriteElementString("indDecTerc", dRowInfoPgto("indDecTerc").ToString.Trim)
                    End If
                    ' Amounts use the "#0.00" pattern: two decimals, at least one integer digit
                    ' and no grouping. A Funcoes.MyVal result of 1234.5 prints as "1234.50", and
                    ' 0.456 prints as "0.46".
                    writer.WriteElementString("vlrRendBruto", Format(Funcoes.MyVal(dRowInfoPgto("vlrRendBruto").ToString.Trim), "#0.00"))
                    writer.WriteElementString("vlrRendTrib", Format(Funcoes.MyVal(dRowInfoPgto("vlrRendTrib").ToString.Trim), "#0.00"))
                    writer.WriteElementString("vlrIR", Format(Funcoes.MyVal(dRowInfoPgto("vlrIR").ToString.Trim), "#0.00"))
                    If dRowInfoPgto("indRRA").ToString.Trim = "S" Then
                        writer.WriteElementString("indRRA", dRowInfoPgto("indRRA").ToString.Trim)
                    End If
                    ' A non-blank indFciScp always brings nrInscFciScp with it. percSCP is added
                    ' only when indFciScp is "2" and natRend is "12001", and natRend is read from
                    ' the enclosing idePgto row, not from this one.
                    If dRowInfoPgto("indFciScp").ToString.Trim.Length > 0 Then
                        writer.WriteElementString("indFciScp", dRowInfoPgto("indFciScp").ToString.Trim)
                        writer.WriteElementString("nrInscFciScp", dRowInfoPgto("nrInscFciScp").ToString.Trim)
                        If dRowInfoPgto("indFciScp").ToString.Trim = "2" And dRowIdePgto("natRend").ToString.Trim = "12001" Then
                            writer.WriteElementString("percSCP", dRowInfoPgto("percSCP").ToString.Trim)
                        End If
                    End If
                    ' indJud is written exactly when indRRA is not "S", so the two never appear
                    ' together. For indRRA "N" or blank, indJud is written even if its column is
                    ' blank.
                    If dRowInfoPgto("indRRA").ToString.Trim <> "S" Then
                        writer.WriteElementString("indJud", dRowInfoPgto("indJud").ToString.Trim)
                    End If

                    If dRowInfoPgto("paisResidExt").ToString.Trim.Length > 0 Then
                        writer.WriteElementString("paisResidExt", dRowInfoPgto("paisResidExt").ToString.Trim)
                    End If
                    BuscaRegistrosIDR4010DetDed(Sequencial, SequencialInfoPgto)
                    For Each dRowDetDed As DataRow In DataSetDetDed.Tables(0).Rows
                        Dim SequencialDetDed As String = dRowDetDed("Sequencial").ToString.Trim

                        writer.WriteStartElement("detDed")
                        writer.WriteElementString("indTpDeducao", dRowDetDed("indTpDeducao").ToString.Trim)
                        writer.WriteElementString("vlrDeducao", Format(Funcoes.MyVal(dRowDetDed("vlrDeducao").ToString.Trim), "#0.00"))

                        ' Deduction types "2", "3" and "4" carry infoEntid, and nrInscPrevComp
                        ' follows only when infoEntid is "S". Type "4" also adds vlrPatrocFunp.
                        ' For example, type "4" with "S" writes all three extra elements, type "3"
                        ' with "N" writes only infoEntid, and type "1" writes none.
                        If dRowDetDed("indTpDeducao").ToString.Trim = "2" Or
                            dRowDetDed("indTpDeducao").ToString.Trim = "3" Or
                            dRowDetDed("indTpDeducao").ToString.Trim = "4" Then
                            writer.WriteElementString("infoEntid", dRowDetDed("infoEntid").ToString.Trim)
                            If dRowDetDed("infoEntid").ToString.Trim = "S" Then
                                writer.WriteElementString("nrInscPrevComp", dRowDetDed("nrInscPrevComp").ToString.Trim)
                            End If
                        End If
                        If dRowDetDed("indTpDeducao").ToString.Trim = "4" Then
                            writer.WriteElementString("vlrPatrocFunp", Format(Funcoes.MyVal(dRowDetDed("vlrPatrocFunp").ToString.Trim), "#0.00"))
                        End If
                        ' The pension beneficiaries of this deduction are keyed by three
                        ' sequences, so they never mix with those of sibling deductions or other
                        ' payments.
                        BuscaRegistrosIDR4010DetDedBenefPen(Sequencial, SequencialInfoPgto, SequencialDetDed)
                        For Each dRowBenefPen As DataRow In DataSetDetDedBenefPen.Tables(0).Rows
                            writer.WriteStartElement("benefPen")
                            writer.WriteElementString("cpfDep", dRowBenefPen("cpfDep").ToString.Trim)
                            writer.WriteElementString("vlrDepen", Format(Funcoes.MyVal(dRowBenefPen("vlrDepen").ToString.Trim), "#0.00"))
                            writer.WriteEndElement() ' benefPen
                        Next
                        writer.WriteEndElement() ' detDed
                    Next
                    BuscaRegistrosIDR4010RendIsento(Sequencial, SequencialInfoPgto)
                    For Each dRowRendIsento As DataRow In DataSetRendIsento.Tables(0).Rows
                        writer.WriteStartElement("rendIsento")
                        writer.WriteElementString("tpIsencao", dRowRendIsento("tpIsencao").ToString.Trim)
                        writer.WriteElementString("vlrIsento", Format(Funcoes.MyVal(dRowRendIsento("vlrIsento").ToString.Trim), "#0.00"))
                        If dRowRendIsento("descRendimento").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("descRendimento", dRowRendIsento("descRendimento").ToString.Trim)
                        End If
                        ' Only exemption type "6" carries dtLaudo. Because it goes through CDate,
                        ' a blank laudo date on such a row throws.
                        If dRowRendIsento("tpIsencao").ToString.Trim = "6" Then
                            writer.WriteElementString("dtLaudo", Format(CDate(dRowRendIsento("dtLaudo").ToString.Trim), "yyyy-MM-dd"))
                        End If
                        writer.WriteEndElement() ' rendIsento
                    Next
                    BuscaRegistrosIDR4010InfoProcRet(Sequencial, SequencialInfoPgto)
                    For Each dRowInfoProcRet As DataRow In DataSetInfoProcRet.Tables(0).Rows
                        Dim SequencialInfoProcRet As String = dRowInfoProcRet("Sequencial").ToString.Trim

                        writer.WriteStartElement("infoProcRet")
                        writer.WriteElementString("tpProcRet", dRowInfoProcRet("tpProcRet").ToString.Trim)
                        writer.WriteElementString("nrProcRet", dRowInfoProcRet("nrProcRet").ToString.Trim)
                        If dRowInfoProcRet("codSusp").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("codSusp", dRowInfoProcRet("codSusp").ToString.Trim)
                        End If
                        ' Each suspended-process amount is written only when Funcoes.MyVal gives
                        ' more than zero. Zero or negative values leave the element out rather
                        ' than printing "0.00".
                        If Funcoes.MyVal(dRowInfoProcRet("vlrNRetido").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrNRetido", Format(Funcoes.MyVal(dRowInfoProcRet("vlrNRetido").ToString.Trim), "#0.00"))
                        End If
                        If Funcoes.MyVal(dRowInfoProcRet("vlrDepJud").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrDepJud", Format(Funcoes.MyVal(dRowInfoProcRet("vlrDepJud").ToString.Trim), "#0.00"))
                        End If
                        If Funcoes.MyVal(dRowInfoProcRet("vlrCmpAnoCal").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrCmpAnoCal", Format(Funcoes.MyVal(dRowInfoProcRet("vlrCmpAnoCal").ToString.Trim), "#0.00"))
                        End If
                        If Funcoes.MyVal(dRowInfoProcRet("vlrCmpAnoAnt").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrCmpAnoAnt", Format(Funcoes.MyVal(dRowInfoProcRet("vlrCmpAnoAnt").ToString.Trim), "#0.00"))
                        End If
                        If Funcoes.MyVal(dRowInfoProcRet("vlrRendSusp").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrRendSusp", Format(Funcoes.MyVal(dRowInfoProcRet("vlrRendSusp").ToString.Trim), "#0.00"))
                        End If
                        ' Suspended deductions are keyed by the process row as well. Inside,
                        ' vlrDedSusp follows the same positive-only rule, and benefPen here
                        ' carries vlrDepenSusp instead of vlrDepen.
                        BuscaRegistrosIDR4010DedSusp(Sequencial, SequencialInfoPgto, SequencialInfoProcRet)
                        For Each dRowDedSusp As DataRow In DataSetDedSusp.Tables(0).Rows
                            Dim SequencialDedSusp As String = dRowDedSusp("Sequencial").ToString.Trim

                            writer.WriteStartElement("dedSusp")
                            writer.WriteElementString("indTpDeducao", dRowDedSusp("indTpDeducao").ToString.Trim)
                            If Funcoes.MyVal(dRowDedSusp("vlrDedSusp").ToString.Trim) > 0 Then
                                writer.WriteElementString("vlrDedSusp", Format(Funcoes.MyVal(dRowDedSusp("vlrDedSusp").ToString.Trim), "#0.00"))
                            End If
                            BuscaRegistrosIDR4010DedSuspBenefPen(Sequencial, SequencialInfoPgto, SequencialInfoProcRet, SequencialDedSusp)
                            For Each dRowDedSuspBenefPen As DataRow In DataSetDedSuspBenefPen.Tables(0).Rows
                                writer.WriteStartElement("benefPen")
                                writer.WriteElementString("cpfDep", dRowDedSuspBenefPen("cpfDep").ToString.Trim)
                                writer.WriteElementString("vlrDepenSusp", Format(Funcoes.MyVal(dRowDedSuspBenefPen("vlrDepenSusp").ToString.Trim), "#0.00"))
                                writer.WriteEndElement() ' benefPen
                            Next
                            writer.WriteEndElement() ' dedSusp
                        Next
                        writer.WriteEndElement() ' infoProcRet
                    Next
                    BuscaRegistrosIDR4010InfoRRA(Sequencial, SequencialInfoPgto)
                    For Each dRowInfoRRA As DataRow In DataSetInfoRRA.Tables(0).Rows
                        writer.WriteStartElement("infoRRA")
                        writer.WriteElementString("tpProcRRA", dRowInfoRRA("tpProcRRA").ToString.Trim)
                        ' nrProcRRA, descRRA and cnpjOrigRecurso are optional. tpProcRRA,
                        ' indOrigRec and qtdMesesRRA are always written.
                        If dRowInfoRRA("nrProcRRA").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("nrProcRRA", dRowInfoRRA("nrProcRRA").ToString.Trim)
                        End If
                        writer.WriteElementString("indOrigRec", dRowInfoRRA("indOrigRec").ToString.Trim)
                        If dRowInfoRRA("descRRA").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("descRRA", dRowInfoRRA("descRRA").ToString.Trim)
                        End If
                        writer.WriteElementString("qtdMesesRRA", dRowInfoRRA("qtdMesesRRA").ToString.Trim)
                        If dRowInfoRRA("cnpjOrigRecurso").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("cnpjOrigRecurso", dRowInfoRRA("cnpjOrigRecurso").ToString.Trim)
                        End If
                        ' despProcJud opens only when costs are positive, and vlrDespAdvogados is
                        ' then written even if it is zero. The ideAdv lookup takes only Sequencial
                        ' and SequencialInfoPgto, with no key from the current infoRRA row. Each
                        ' qualifying infoRRA under the same infoPgto therefore lists the same
                        ' advocates.
                        If Funcoes.MyVal(dRowInfoRRA("vlrDespCustas").ToString.Trim) > 0 Then
                            writer.WriteStartElement("despProcJud")
                            writer.WriteElementString("vlrDespCustas", Format(Funcoes.MyVal(dRowInfoRRA("vlrDespCustas").ToString.Trim), "#0.00"))
                            writer.WriteElementString("vlrDespAdvogados", Format(Funcoes.MyVal(dRowInfoRRA("vlrDespAdvogados").ToString.Trim), "#0.00"))
                            BuscaRegistrosIDR4010InfoRRAIdeAdv(Sequencial, SequencialInfoPgto)
                            For Each dRowInfoRRAIdeAdv As DataRow In DataSetInfoRRAIdeAdv.Tables(0).Rows
                                writer.WriteStartElement("ideAdv")
                                writer.WriteElementString("tpInscAdv", dRowInfoRRAIdeAdv("tpInscAdv").ToString.Trim)
                                writer.WriteElementString("nrInscAdv", dRowInfoRRAIdeAdv("nrInscAdv").ToString.Trim)
                                If Funcoes.MyVal(dRowInfoRRAIdeAdv("vlrAdv").ToString.Trim) > 0 Then
                                    writer.WriteElementString("vlrAdv", Format(Funcoes.MyVal(dRowInfoRRAIdeAdv("vlrAdv").ToString.Trim), "#0.00"))
                                End If
                                writer.WriteEndElement() ' ideAdv
                            Next
                            writer.WriteEndElement() ' despProcJud
                        End If
                        writer.WriteEndElement() ' infoRRA
                    Next
                    BuscaRegistroIDR4010InfoProcJud(Sequencial, SequencialInfoPgto)
                    For Each dRowInfoProcJud As DataRow In DataSetInfoProcJud.Tables(0).Rows
                        writer.WriteStartElement("infoProcJud")
                        writer.WriteElementString("nrProc", dRowInfoProcJud("nrProc").ToString.Trim)
                        writer.WriteElementString("indOrigRec", dRowInfoProcJud("indOrigRec").ToString.Trim)
                        If dRowInfoProcJud("cnpjOrigRecurso").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("cnpjOrigRecurso", dRowInfoProcJud("cnpjOrigRecurso").ToString.Trim)
                        End If
                        ' The column descr is written under the element name desc.
                        If dRowInfoProcJud("descr").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("desc", dRowInfoProcJud("descr").ToString.Trim)
                        End If
                        ' The costs rule and advocate lookup are the same as in infoRRA. The
                        ' lookup is again keyed by the infoPgto, not by the current process row.
                        If Funcoes.MyVal(dRowInfoProcJud("vlrDespCustas").ToString.Trim) > 0 Then
                            writer.WriteStartElement("despProcJud")
                            writer.WriteElementString("vlrDespCustas", Format(Funcoes.MyVal(dRowInfoProcJud("vlrDespCustas").ToString.Trim), "#0.00"))
                            writer.WriteElementString("vlrDespAdvogados", Format(Funcoes.MyVal(dRowInfoProcJud("vlrDespAdvogados").ToString.Trim), "#0.00"))
                            BuscaRegistrosIDR4010InfoProcJudIdeAdv(Sequencial, SequencialInfoPgto)
                            For Each dRowInfoProcJudIdeAdv As DataRow In DataSetInfoProcJudIdeAdv.Tables(0).Rows
                                writer.WriteStartElement("ideAdv")
                                writer.WriteElementString("tpInscAdv", dRowInfoProcJudIdeAdv("tpInscAdv").ToString.Trim)
                                writer.WriteElementString("nrInscAdv", dRowInfoProcJudIdeAdv("nrInscAdv").ToString.Trim)
                                If Funcoes.MyVal(dRowInfoProcJudIdeAdv("vlrAdv").ToString.Trim) > 0 Then
                                    writer.WriteElementString("vlrAdv", Format(Funcoes.MyVal(dRowInfoProcJudIdeAdv("vlrAdv").ToString.Trim), "#0.00"))
                                End If
                                writer.WriteEndElement() ' ideAdv
                            Next
                            writer.WriteEndElement() ' despProcJud
                        End If
                        writer.WriteEndElement() ' infoProcJud
                    Next
                    BuscaRegistroIDR4010InfoPgtoExt(Sequencial, SequencialInfoPgto)
                    For Each dRowInfoPgtoExt As DataRow In DataSetInfoPgtoExt.Tables(0).Rows
                        writer.WriteStartElement("infoPgtoExt")
                        writer.WriteElementString("indNIF", dRowInfoPgtoExt("indNIF").ToString.Trim)
                        If dRowInfoPgtoExt("nifBenef").ToString.Trim.Length > 0 Then
                            writer.WriteElementString("nifBenef", dRowInfoPgtoExt("nifBenef").ToString.Trim)
                        End If
                        writer.WriteElementString("frmTribut", dRowInfoPgtoExt("frmTribut").ToString.Trim)

                        ' The address block is written only when dscLograd is non-blank. All eight
                        ' fields are then written, with blank ones as empty elements.
                        If dRowInfoPgtoExt("dscLograd").ToString.Trim.Length > 0 Then
                            writer.WriteStartElement("endExt")
                            writer.WriteElementString("dscLograd", dRowInfoPgtoExt("dscLograd").ToString.Trim)
                            writer.WriteElementString("nrLograd", dRowInfoPgtoExt("nrLograd").ToString.Trim)
                            writer.WriteElementString("complem", dRowInfoPgtoExt("complem").ToString.Trim)
                            writer.WriteElementString("bairro", dRowInfoPgtoExt("bairro").ToString.Trim)
                            writer.WriteElementString("cidade", dRowInfoPgtoExt("cidade").ToString.Trim)
                            writer.WriteElementString("estado", dRowInfoPgtoExt("estado").ToString.Trim)
                            writer.WriteElementString("codPostal", dRowInfoPgtoExt("codPostal").ToString.Trim)
                            writer.WriteElementString("telef", dRowInfoPgtoExt("telef").ToString.Trim)
                            writer.WriteEndElement() ' endExt
                        End If
                        writer.WriteEndElement() ' infoPgtoExt
                    Next
                    writer.WriteEndElement() ' infoPgto
                Next
                writer.WriteEndElement() ' idePgto
            Next
            ' Health operator groups follow the payments and are still inside ideBenef. Their
            ' Sequencial keys the reimbursements and covered dependants, independent of the
            ' payment sequences.
            BuscaRegistrosIDR4010IdeOpSaude()
            For Each dRowIdeOpSaude As DataRow In DataSetIdeOpSaude.Tables(0).Rows
                Dim Sequencial As String = dRowIdeOpSaude("Sequencial").ToString.Trim

                writer.WriteStartElement("ideOpSaude")
                ' The operator number comes from the nrInscOperadora column but is written as
                ' nrInsc. Likewise, the reimbursement rows map the provider columns to tpInsc and
                ' nrInsc.
                writer.WriteElementString("nrInsc", dRowIdeOpSaude("nrInscOperadora").ToString.Trim)
                If dRowIdeOpSaude("regANS").ToString.Trim.Length > 0 Then
                    writer.WriteElementString("regANS", dRowIdeOpSaude("regANS").ToString.Trim)
                End If
                writer.WriteElementString("vlrSaude", Format(Funcoes.MyVal(dRowIdeOpSaude("vlrSaude").ToString.Trim), "#0.00"))
                BuscaRegistrosIDR4010InfoReemb(Sequencial)
                For Each dRowInfoReemb As DataRow In DataSetInfoReemb.Tables(0).Rows
                    writer.WriteStartElement("infoReemb")
                    writer.WriteElementString("tpInsc", dRowInfoReemb("tpInscPrestador").ToString.Trim)
                    writer.WriteElementString("nrInsc", dRowInfoReemb("nrInscPrestador").ToString.Trim)
                    ' vlrReemb and vlrReembAnt are written together, and only when vlrReemb is
                    ' positive. A positive vlrReembAnt alone is never written.
                    If Funcoes.MyVal(dRowInfoReemb("vlrReemb").ToString.Trim) > 0 Then
                        writer.WriteElementString("vlrReemb", Format(Funcoes.MyVal(dRowInfoReemb("vlrReemb").ToString.Trim), "#0.00"))
                        writer.WriteElementString("vlrReembAnt", Format(Funcoes.MyVal(dRowInfoReemb("vlrReembAnt").ToString.Trim), "#0.00"))
                    End If
                    writer.WriteEndElement() ' infoReemb
                Next
                BuscaRegistrosIDR4010InfoDependPl(Sequencial)
                For Each dRowDependPl As DataRow In DataSetInfoDependPl.Tables(0).Rows
                    Dim SequencialInfoDependPl As String = dRowDependPl("Sequencial").ToString.Trim

                    writer.WriteStartElement("infoDependPl")
                    writer.WriteElementString("cpfDep", dRowDependPl("cpfDep").ToString.Trim)
                    writer.WriteElementString("vlrSaude", Format(Funcoes.MyVal(dRowDependPl("vlrSaude").ToString.Trim), "#0.00"))
                    ' Reimbursements per dependant are keyed by the operator Sequencial plus this
                    ' dependant's Sequencial. They follow the same paired-amount rule.
                    BuscaRegistrosIDR4010InfoReembDep(Sequencial, SequencialInfoDependPl)
                    For Each dRowInfoReembDep As DataRow In DataSetInfoReembDep.Tables(0).Rows
                        writer.WriteStartElement("infoReembDep")
                        writer.WriteElementString("tpInsc", dRowInfoReembDep("tpInscPrestador").ToString.Trim)
                        writer.WriteElementString("nrInsc", dRowInfoReembDep("nrInscPrestador").ToString.Trim)
                        If Funcoes.MyVal(dRowInfoReembDep("vlrReemb").ToString.Trim) > 0 Then
                            writer.WriteElementString("vlrReemb", Format(Funcoes.MyVal(dRowInfoReembDep("vlrReemb").ToString.Trim), "#0.00"))
                            writer.WriteElementString("vlrReembAnt", Format(Funcoes.MyVal(dRowInfoReembDep("vlrReembAnt").ToString.Trim), "#0.00"))
                        End If
                        writer.WriteEndElement() ' infoReembDep
                    Next
                    writer.WriteEndElement() ' infoDependPl
                Next
                writer.WriteEndElement() ' ideOpSaude
            Next
            ' Elements close in reverse order of opening: ideBenef, ideEstab and evtRetPF, then
            ' the Reinf root below.
            writer.WriteEndElement() ' ideBenef
            writer.WriteEndElement() ' ideEstab
            writer.WriteEndElement() ' evtRetPF

            ' Fecha o documento XML
            writer.WriteEndElement()

            ' Closing flushes and releases the file before the helper reads it. Without this, the
            ' helper could see a partial or locked file.
            writer.Close()

            ' The helper is built per call from GCD, Centralizador, the class's CaixaEntrada and
            ' the two connection strings. It receives the same path twice and the same ID used in
            ' the evtRetPF attribute.
            Dim R4010 As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            R4010.GerarXMLEnvioLoteAssincronoAssinado(NomeArquivoXML, NomeArquivoXMLAssinado, ID)

            ' XMLEvt holds the file's text after the helper call, so it reflects whatever the
            ' helper left at that path.
            XMLEvt = File.ReadAllText(NomeArquivoXMLAssinado)
        Catch ex As Exception
            ' Releases the file if the writer was created. Failures in the helper call or in
            ' reading the file back also end up here.
            If writer IsNot Nothing Then writer.Close()
            ' The caller receives a new Exception whose message is "Mensagem: " plus the original
            ' message. The original exception is not attached as its inner exception.
            Throw New Exception("Mensagem: " & ex.Message)
        End Try
        ' Reached only on success, so the value returned is always True.
        Return GeraR4010XML
    End Function
End Class
