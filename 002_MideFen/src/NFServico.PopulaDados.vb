' Loads one service invoice into the instance's own fields and appends a table of its items to the
' caller's DataSet. The invoice is picked by key fields that must already be set on the NFServico
' instance, and several of those fields are overwritten with the values read back. With BaseSPED
' set, it reads the header row from A100 and then runs a second query on the same command for the
' matching A170 item rows. Otherwise it reads Buffer_A100, where each row carries the header
' columns plus one item's A170_-prefixed columns. The connection DB, command cmd and reader RS are
' shared instance state: DB is opened if needed, cmd is reused for every query, and DB is closed
' on exit whatever the outcome.
Imports System.Data.OleDb

Partial Public Class NFServico

    ''' <summary>
    ''' Builds the "TabItens" item table and fills the header fields from either the SPED tables or
    ''' the buffer table. Any database or processing failure is rethrown as a plain Exception whose
    ''' message carries a Portuguese prefix.
    ''' </summary>
    Public Sub PopulaDadosGeralNF(ByRef DataSetItens As System.Data.DataSet, ByVal BaseSPED As Boolean)
        Dim LinhaDadoProduto As DataRow
        ' Columns are added without a type, so they are String columns, and every amount is stored
        ' as formatted text rather than as a number.
        Dim tab As New DataTable("TabItens")
        tab.Columns.Add("NUM_ITEM")
        tab.Columns.Add("COD_ITEM")
        tab.Columns.Add("DESCR_COMPL")
        tab.Columns.Add("VL_ITEM")
        tab.Columns.Add("VL_DESC")
        tab.Columns.Add("NAT_BC_CRED")
        tab.Columns.Add("IND_ORIG_CRED")
        tab.Columns.Add("CST_PIS")
        tab.Columns.Add("VL_BC_PIS")
        tab.Columns.Add("ALIQ_PIS")
        tab.Columns.Add("VL_PIS")
        tab.Columns.Add("CST_COFINS")
        tab.Columns.Add("VL_BC_COFINS")
        tab.Columns.Add("ALIQ_COFINS")
        tab.Columns.Add("VL_COFINS")
        tab.Columns.Add("COD_CTA")
        tab.Columns.Add("COD_CCUS")
        Try

            ' The connection is opened only when closed, but the Finally block closes it whenever
            ' it is open, including a connection the caller had already opened.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            If BaseSPED = True Then
                SQL = "SELECT * FROM A100 WITH (NOLOCK)"
            Else
                SQL = "SELECT * FROM Buffer_A100 (nolock)"
            End If
            ' These ten conditions select a single document, and the A170 query repeats them so
            ' that items match their header.
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & Funcoes.aspas(ANO)
            SQL += " AND MES=" & Funcoes.aspas(MES)
            SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
            SQL += " AND IND_EMIT=" & Funcoes.aspas(IND_EMIT)
            SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
            SQL += " AND COD_SIT=" & Funcoes.aspas(COD_SIT)
            SQL += " AND SER=" & Funcoes.aspas(SER)
            SQL += " AND SUB=" & Funcoes.aspas(OSUB)
            SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If BaseSPED = True Then
                ' Only the first A100 row is used. If none matches, no header field changes, no
                ' item query runs and an empty table is still added.
                If RS.Read Then
                    IND_OPER = RS("IND_OPER").ToString.Trim
                    IND_EMIT = RS("IND_EMIT").ToString.Trim
                    COD_PART = RS("COD_PART").ToString.Trim
                    COD_SIT = RS("COD_SIT").ToString.Trim
                    SER = RS("SER").ToString.Trim
                    OSUB = RS("SUB").ToString.Trim
                    NUM_DOC = RS("NUM_DOC").ToString.Trim
                    CHV_NFSE = RS("CHV_NFSE").ToString.Trim
                    Discriminacao = RS("Discriminacao").ToString.Trim
                    DT_DOC = Format(RS("DT_DOC"), "dd/MM/yyyy")
                    DT_EXE_SERV = Format(RS("DT_EXE_SERV"), "dd/MM/yyyy")
                    ' With no payment date, the document date stands in for it.
                    If IsDBNull(RS("DT_PGTO")) = False Then
                        DT_PGTO = Format(RS("DT_PGTO"), "dd/MM/yyyy")
                    Else
                        DT_PGTO = Format(RS("DT_DOC"), "dd/MM/yyyy")
                    End If
                    ' The pattern always gives two decimals and at least one integer digit,
                    ' rounding as needed; for example 1234.5 becomes 1234.50 and 0.456 becomes
                    ' 0.46. The decimal separator follows the current culture.
                    VL_DOC = Format(RS("VL_DOC"), "###########0.00")
                    IND_PGTO = RS("IND_PGTO").ToString.Trim
                    VL_DESC = Format(RS("VL_DESC"), "###########0.00")
                    VL_BC_PIS = Format(RS("VL_BC_PIS"), "###########0.00")
                    VL_PIS = Format(RS("VL_PIS"), "###########0.00")
                    VL_BC_COFINS = Format(RS("VL_BC_COFINS"), "###########0.00")
                    VL_COFINS = Format(RS("VL_COFINS"), "###########0.00")
                    VL_COFINS_RET = Format(RS("VL_COFINS_RET"), "###########0.00")
                    ' Only these four retention values are null-checked, and a null becomes 0.
                    If IsDBNull(RS("VL_INSS_RET")) = False Then
                        VL_INSS_RET = Format(RS("VL_INSS_RET"), "###########0.00")
                    Else
                        VL_INSS_RET = 0
                    End If
                    If IsDBNull(RS("ISS_RET")) = False Then
                        ISS_RET = Format(RS("ISS_RET"), "###########0.00")
                    Else
                        ISS_RET = 0
                    End If
                    If IsDBNull(RS("VL_IRRF_RET")) = False Then
                        VL_IRRF_RET = Format(RS("VL_IRRF_RET"), "###########0.00")
                    Else
                        VL_IRRF_RET = 0
                    End If
                    If IsDBNull(RS("VL_CSLL_RET")) = False Then
                        VL_CSLL_RET = Format(RS("VL_CSLL_RET"), "###########0.00")
                    Else
                        VL_CSLL_RET = 0
                    End If
                    VL_PIS_RET = Format(RS("VL_PIS_RET"), "###########0.00")
                    VL_ISS = Format(RS("VL_ISS"), "###########0.00")
                    COD_ATIV_ECON = RS("COD_ATIV_ECON").ToString.Trim
                    Cod_Servico = RS("Cod_Servico").ToString.Trim
                    ' DBNull.ToString returns an empty string, so both a null and a blank rate end
                    ' up as "0.00".
                    If RS("Aliq_ISS").ToString.Trim <> "" Then
                        Aliq_ISS = Format(RS("Aliq_ISS"), "###########0.00")
                    Else
                        Aliq_ISS = "0.00"
                    End If
                    ' IIf evaluates both arguments, but ToString on DBNull returns an empty string
                    ' and does not fail. A null therefore yields "N".
                    TipoRetencao = IIf(IsDBNull(RS("TipoRetencao")) = True, "N", RS("TipoRetencao").ToString.Trim)
                    ' The header reader must be closed before cmd runs another ExecuteReader on
                    ' the same connection, because OleDb allows one open reader per connection.
                    RS.Close()
                    ' The item query filters on the key values just reread and trimmed from the
                    ' A100 row, not on the values the caller set.
                    SQL = "SELECT * FROM A170 WITH (NOLOCK)"
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                    SQL += " AND ANO=" & Funcoes.aspas(ANO)
                    SQL += " AND MES=" & Funcoes.aspas(MES)
                    SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
                    SQL += " AND IND_EMIT=" & Funcoes.aspas(IND_EMIT)
                    SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
                    SQL += " AND COD_SIT=" & Funcoes.aspas(COD_SIT)
                    SQL += " AND SER=" & Funcoes.aspas(SER)
                    SQL += " AND SUB=" & Funcoes.aspas(OSUB)
                    SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)
                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader
                    While RS.Read
                        ' Each A170 row becomes one item row, in the order the reader returns
                        ' them.
                        LinhaDadoProduto = tab.NewRow
                        LinhaDadoProduto("NUM_ITEM") = RS("NUM_ITEM").ToString.Trim
                        LinhaDadoProduto("COD_ITEM") = RS("COD_ITEM").ToString.Trim
                        LinhaDadoProduto("DESCR_COMPL") = RS("DESCR_COMPL").ToString.Trim
                        ' The comma is replaced because Val accepts only a period as the decimal
                        ' point and stops at the first character it cannot use. So "1,5" becomes
                        ' 1.5 and then "1.50", and an empty value becomes 0 and then "0.00". A
                        ' value such as 1.234,50 becomes 1.234.50, which Val reads as 1.234.
                        LinhaDadoProduto("VL_ITEM") = Format(Val(RS("VL_ITEM").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("VL_DESC") = Format(Val(RS("VL_DESC").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("NAT_BC_CRED") = RS("NAT_BC_CRED").ToString.Trim
                        LinhaDadoProduto("IND_ORIG_CRED") = RS("IND_ORIG_CRED").ToString.Trim
                        LinhaDadoProduto("CST_PIS") = RS("CST_PIS").ToString.Trim
                        LinhaDadoProduto("VL_BC_PIS") = Format(Val(RS("VL_BC_PIS").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("ALIQ_PIS") = RS("ALIQ_PIS").ToString.Trim
                        LinhaDadoProduto("VL_PIS") = Format(Val(RS("VL_PIS").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("CST_COFINS") = RS("CST_COFINS").ToString.Trim
                        LinhaDadoProduto("VL_BC_COFINS") = Format(Val(RS("VL_BC_COFINS").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("ALIQ_COFINS") = RS("ALIQ_COFINS").ToString.Trim
                        LinhaDadoProduto("VL_COFINS") = Format(Val(RS("VL_COFINS").ToString.Replace(",", ".")), "###########0.00")
                        LinhaDadoProduto("COD_CTA") = RS("COD_CTA").ToString.Trim
                        LinhaDadoProduto("COD_CCUS") = RS("COD_CCUS").ToString.Trim
                        ' These four document-level fields are reassigned on every item, so after
                        ' the loop they hold the last item's values. With no items they keep their
                        ' earlier values.
                        CodContribuicao = RS("CodContribuicao").ToString.Trim
                        NatRecPIS = RS("NatRecPIS").ToString.Trim
                        NatRecCOFINS = RS("NatRecCOFINS").ToString.Trim
                        CodCred = RS("CodCred").ToString.Trim
                        tab.Rows.Add(LinhaDadoProduto)
                    End While
                    RS.Close()
                End If
            Else
                ' The sums start at zero on each call, because they are locals of this branch.
                Dim SomaDESC, SomaBC_PIS, SomaPIS, SomaBC_COFINS, SomaCOFINS As Double
                ' Every buffer row repeats the header columns, so the header fields end up holding
                ' the last row's values. Each row also contributes exactly one item.
                While RS.Read
                    IND_OPER = RS("IND_OPER").ToString.Trim
                    IND_EMIT = RS("IND_EMIT").ToString.Trim
                    COD_PART = RS("COD_PART").ToString.Trim
                    COD_SIT = RS("COD_SIT").ToString.Trim
                    SER = RS("SER").ToString.Trim
                    OSUB = RS("SUB").ToString.Trim
                    NUM_DOC = RS("NUM_DOC").ToString.Trim
                    CHV_NFSE = RS("CHV_NFSE").ToString.Trim
                    Discriminacao = RS("Discriminacao").ToString.Trim
                    ' A null date here leaves the field's earlier value in place instead of
                    ' clearing it.
                    If IsDBNull(RS("DT_DOC")) = False Then
                        DT_DOC = Format(RS("DT_DOC"), "dd/MM/yyyy")
                    End If
                    If IsDBNull(RS("DT_EXE_SERV")) = False Then
                        DT_EXE_SERV = Format(RS("DT_EXE_SERV"), "dd/MM/yyyy")
                    End If
                    If IsDBNull(RS("DT_PGTO")) = False Then
                        DT_PGTO = Format(RS("DT_PGTO"), "dd/MM/yyyy")
                    Else
                        DT_PGTO = Format(RS("DT_DOC"), "dd/MM/yyyy")
                    End If
                    VL_DOC = Format(RS("VL_DOC"), "###########0.00")
                    IND_PGTO = RS("IND_PGTO").ToString.Trim
                    ' The buffer has no header discount and PIS/COFINS columns, so these totals
                    ' are summed from the A170_-prefixed item columns of the rows read so far.
                    SomaDESC += Val(RS("A170_VL_DESC").ToString.Replace(",", "."))
                    SomaBC_PIS += Val(RS("A170_VL_BC_PIS").ToString.Replace(",", "."))
                    SomaPIS += Val(RS("A170_VL_PIS").ToString.Replace(",", "."))
                    SomaBC_COFINS += Val(RS("A170_VL_BC_COFINS").ToString.Replace(",", "."))
                    SomaCOFINS += Val(RS("A170_VL_COFINS").ToString.Replace(",", "."))
                    ' The totals are reassigned after each row, so only the value after the last
                    ' row counts. For example, A170_VL_PIS values of 1,65 and 3,30 give SomaPIS
                    ' 4.95 and VL_PIS "4.95".
                    VL_DESC = Format(SomaDESC, "###########0.00")
                    VL_BC_PIS = Format(SomaBC_PIS, "###########0.00")
                    VL_PIS = Format(SomaPIS, "###########0.00")
                    VL_BC_COFINS = Format(SomaBC_COFINS, "###########0.00")
                    VL_COFINS = Format(SomaCOFINS, "###########0.00")

                    VL_COFINS_RET = Format(RS("VL_COFINS_RET"), "###########0.00")
                    If IsDBNull(RS("VL_INSS_RET")) = False Then
                        VL_INSS_RET = Format(RS("VL_INSS_RET"), "###########0.00")
                    Else
                        VL_INSS_RET = 0
                    End If
                    If IsDBNull(RS("ISS_RET")) = False Then
                        ISS_RET = Format(RS("ISS_RET"), "###########0.00")
                    Else
                        ISS_RET = 0
                    End If
                    If IsDBNull(RS("VL_IRRF_RET")) = False Then
                        VL_IRRF_RET = Format(RS("VL_IRRF_RET"), "###########0.00")
                    Else
                        VL_IRRF_RET = 0
                    End If
                    If IsDBNull(RS("VL_CSLL_RET")) = False Then
                        VL_CSLL_RET = Format(RS("VL_CSLL_RET"), "###########0.00")
                    Else
                        VL_CSLL_RET = 0
                    End If
                    VL_PIS_RET = Format(RS("VL_PIS_RET"), "###########0.00")
                    VL_ISS = Format(RS("VL_ISS"), "###########0.00")
                    COD_ATIV_ECON = RS("COD_ATIV_ECON").ToString.Trim
                    Cod_Servico = RS("Cod_Servico").ToString.Trim
                    If RS("Aliq_ISS").ToString.Trim <> "" Then
                        Aliq_ISS = Format(RS("Aliq_ISS"), "###########0.00")
                    Else
                        Aliq_ISS = "0.00"
                    End If
                    CodContribuicao = RS("CodContribuicao").ToString.Trim
                    ' The buffer has a single NatRec column, so the PIS and COFINS nature codes
                    ' always end up equal here.
                    NatRecPIS = RS("NatRec").ToString.Trim
                    NatRecCOFINS = RS("NatRec").ToString.Trim
                    CodCred = RS("CodCred").ToString.Trim
                    TipoRetencao = IIf(IsDBNull(RS("TipoRetencao")) = True, "N", RS("TipoRetencao").ToString.Trim)
                    ' The item row is filled from the A170_-prefixed columns of the same buffer
                    ' row, and its amounts are converted the same way as in the SPED branch.
                    LinhaDadoProduto = tab.NewRow
                    LinhaDadoProduto("NUM_ITEM") = RS("A170_NUM_ITEM").ToString.Trim
                    LinhaDadoProduto("COD_ITEM") = RS("A170_COD_ITEM").ToString.Trim
                    LinhaDadoProduto("DESCR_COMPL") = RS("A170_DESCR_COMPL").ToString.Trim
                    LinhaDadoProduto("VL_ITEM") = Format(Val(RS("A170_VL_ITEM").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("VL_DESC") = Format(Val(RS("A170_VL_DESC").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("NAT_BC_CRED") = RS("A170_NAT_BC_CRED").ToString.Trim
                    LinhaDadoProduto("IND_ORIG_CRED") = RS("A170_IND_ORIG_CRED").ToString.Trim
                    LinhaDadoProduto("CST_PIS") = RS("A170_CST_PIS").ToString.Trim
                    LinhaDadoProduto("VL_BC_PIS") = Format(Val(RS("A170_VL_BC_PIS").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("ALIQ_PIS") = RS("A170_ALIQ_PIS").ToString.Trim
                    LinhaDadoProduto("VL_PIS") = Format(Val(RS("A170_VL_PIS").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("CST_COFINS") = RS("A170_CST_COFINS").ToString.Trim
                    LinhaDadoProduto("VL_BC_COFINS") = Format(Val(RS("A170_VL_BC_COFINS").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("ALIQ_COFINS") = RS("A170_ALIQ_COFINS").ToString.Trim
                    LinhaDadoProduto("VL_COFINS") = Format(Val(RS("A170_VL_COFINS").ToString.Replace(",", ".")), "###########0.00")
                    LinhaDadoProduto("COD_CTA") = RS("A170_COD_CTA").ToString.Trim
                    LinhaDadoProduto("COD_CCUS") = RS("A170_COD_CCUS").ToString.Trim
                    tab.Rows.Add(LinhaDadoProduto)
                End While
            End If
            ' The table is added to the caller's DataSet, not replaced. If the DataSet already
            ' holds a table named "TabItens", Tables.Add throws a DuplicateNameException, which
            ' the generic handler below rethrows.
            DataSetItens.Tables.Add(tab)
            ' This closes the reader left open by either branch. In the SPED branch with a header
            ' row it was already closed after the items.
            RS.Close()
        Catch x As OleDbException
            ' Both handlers keep only the original message, prefixed to show whether it came from
            ' the database or from the rest of the processing.
            Throw New Exception("Aviso do Banco de Dados: " & x.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            ' The connection is closed here on success and on failure alike, so later calls rely
            ' on the reopen check at the start.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
End Class
