' Builds pipe-delimited text lines for records C489 to C990, D001 and D010, one function per
' record code. C490F and C601F write the codes C490 and C601. Every function takes a DataRow and
' an OleDbDataReader. It reads from the reader when the reader is not Nothing, and from the row
' otherwise, using the same column names in the same order, so the two branches must always be
' edited together. Each value is trimmed text passed through pipe, and one "|" closes the line.
' Shared class state changes the output: LimparCOD_CTA blanks account codes, and CODVER decides
' whether C500 carries CHV_DOCe. The functions only index the reader and row; they never advance,
' close or replace them.
Imports System.Data.OleDb

Partial Public Class TORROREXAppGerarTXTFederalRegistros


#Region "Bloco C"

#Region "Bloco C - Documentos Fiscais I - Notas Fiscais (Códigos 01, 1B, 04 e 55; a partir de 2012)"

    ''' <summary>
    ''' Emits the record code followed by NUM_PROC and IND_PROC. C499, C509 and C609 build this same
    ''' two-field layout under their own codes, so a change here usually belongs in all four.
    ''' </summary>
    Public Function C489(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' RetLinha starts with the record code alone. Fields are appended one statement at a time,
        ' so each field's position in the output line is fixed by the order of the statements
        ' below.
        Dim RetLinha As String = "C489"

        ' A non-Nothing reader wins even if Registro is also passed. Registro is read only when RS
        ' is Nothing, and passing Nothing for both fails at the first column access.
        If Not RS Is Nothing Then

            ' ToString on a DBNull column gives an empty string, so a null value leaves an empty
            ' field instead of raising an error.
            RetLinha &= pipe(RS("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(RS("IND_PROC").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(Registro("IND_PROC").ToString.Trim)

        End If

        ' The result is returned by assigning to the function name. The final "|" is added once
        ' after all fields, outside pipe.
        C489 = RetLinha & "|"

    End Function

    ''' <summary>
    ''' Writes the code C490 even though the function is named C490F. Both dates are formatted with
    ''' "ddMMyyyy", so a date of 1 March 2012 becomes 01032012. COD_MOD is written as trimmed text.
    ''' </summary>
    Public Function C490F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "C490"

        If Not RS Is Nothing Then

            ' Format receives the raw column value, not its ToString. The ddMMyyyy pattern
            ' therefore applies when the column holds a Date.
            RetLinha &= pipe(Format(RS("DT_DOC_INI"), "ddMMyyyy"))
            RetLinha &= pipe(Format(RS("DT_DOC_FIN"), "ddMMyyyy"))
            RetLinha &= pipe(RS("COD_MOD").ToString.Trim)

        Else

            RetLinha &= pipe(Format(Registro("DT_DOC_INI"), "ddMMyyyy"))
            RetLinha &= pipe(Format(Registro("DT_DOC_FIN"), "ddMMyyyy"))
            RetLinha &= pipe(Registro("COD_MOD").ToString.Trim)

        End If

        C490F = RetLinha & "|"

    End Function

    '       Bloco C - Documentos Fiscais I - Notas Fiscais (Códigos 01, 1B, 04 e 55; a partir de 2012) 
    'DM_REGISTRO_C491:
    'REG: Texto fixo contendo "C491";
    'COD_ITEM: Preencher com o campo 02 (COD_ITEM) do registro 0200, se o documento não for de “entrada”; preencher somente se CST_PIS <> a 70, “04” ou “06", ou se CST_COFINS <> a 70, “04” ou “06".
    Public Function C491(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' The line holds item, CST_PIS, CFOP, item value, PIS base and rate, an optional quantity
        ' pair, VL_PIS and the account code, in that order.
        Dim RetLinha As String = "C491"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("CST_PIS").ToString.Trim)
            RetLinha &= pipe(RS("CFOP").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_PIS").ToString.Trim)

            ' Val reads only up to the first character it cannot parse and accepts only "." as the
            ' decimal point, so commas are swapped first. With the swap, "0,5" becomes "0.5" and
            ' Val gives 0.5, so the quantity pair is kept. Without the swap, "0,5" would read as 0
            ' and the pair would be dropped. An empty or null column gives 0 and leaves two empty
            ' fields.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then

                ' The converted number is used only for the test. The fields are written as the
                ' original trimmed text, comma included.
                RetLinha &= pipe(RS("QUANT_BC_PIS").ToString.Trim)
                RetLinha &= pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)

            Else

                ' Two empty fields keep VL_PIS and COD_CTA in the same positions when there is no
                ' quantity base.
                RetLinha &= pipe("")
                RetLinha &= pipe("")

            End If

            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)

            ' LimparCOD_CTA is class state read by every detail builder in this file. Only a value
            ' equal to "S" blanks the account code. Either way the field slot stays in the line,
            ' so the field count does not change.
            If LimparCOD_CTA = "S" Then

                RetLinha &= pipe("")

            Else

                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)

            End If

        Else

            ' Same columns and order as the reader branch. A missing or renamed column here fails
            ' only when a call arrives without a reader, so a mismatch can go unnoticed.
            RetLinha &= pipe(Registro("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("CST_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("CFOP").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_PIS").ToString.Trim)

            ' Same comma-to-point test as in the reader branch.
            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                RetLinha &= pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                RetLinha &= pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)

            Else
                RetLinha &= pipe("")
                RetLinha &= pipe("")

            End If

            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")

            Else

                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If

        C491 = RetLinha & "|"

    End Function


    '       Bloco C - Documentos Fiscais I - Notas Fiscais (Códigos 01, 1B, 04 e 55; a partir de 2012) 
    'DM_REGISTRO_C495:
    'REG: Texto fixo contendo "C495";
    'COD_ITEM: Preencher com o campo 02 (COD_ITEM) do registro 0200, se o documento não for de “entrada”; preencher somente se CST_PIS <> a 70, “04” ou “06", ou se CST_COFINS <> a 70, “04” ou “06".

    Public Function C495(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' COFINS counterpart of C491 with the same layout. The PIS columns are replaced by
        ' CST_COFINS, VL_BC_COFINS, ALIQ_COFINS, the COFINS quantity pair and VL_COFINS.
        Dim RetLinha As String = "C495"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("CFOP").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_COFINS").ToString.Trim)

            ' Same comma swap as in C491. For example, "12,000" gives 12 and keeps the quantity
            ' pair, while "0,000" gives 0 and leaves two empty fields.
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then

                RetLinha &= pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                RetLinha &= pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)

            Else

                RetLinha &= pipe("")
                RetLinha &= pipe("")

            End If

            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            ' Account code is blanked under the same LimparCOD_CTA rule as in C491.
            If LimparCOD_CTA = "S" Then

                RetLinha &= pipe("")

            Else

                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)

            End If

        Else

            RetLinha &= pipe(Registro("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("CFOP").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_COFINS").ToString.Trim)

            ' Quantity test repeated for the row source. Keep it identical to the reader branch.
            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then

                RetLinha &= pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                RetLinha &= pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)

            Else

                RetLinha &= pipe("")
                RetLinha &= pipe("")

            End If

            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then

                RetLinha &= pipe("")

            Else

                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If


        C495 = RetLinha & "|"

    End Function

    ''' <summary>
    ''' Same NUM_PROC and IND_PROC pair as C489, written under code C499.
    ''' </summary>
    Public Function C499(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "C499"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(RS("IND_PROC").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(Registro("IND_PROC").ToString.Trim)

        End If

        C499 = RetLinha & "|"

    End Function

    ''' <summary>
    ''' Header line for this document group. It mixes plain text fields with two padded or formatted
    ''' ones, and its last field depends on CODVER.
    ''' </summary>
    Public Function C500(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "C500"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_PART").ToString.Trim)
            RetLinha &= pipe(RS("COD_MOD").ToString.Trim)
            ' COD_SIT is read as a number and padded to two digits. "2" becomes "02" and "12"
            ' stays "12". An empty or non-numeric value gives Val 0 and so becomes "00".
            RetLinha &= pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
            RetLinha &= pipe(RS("SER").ToString.Trim)
            RetLinha &= pipe(RS("SUB").ToString.Trim)
            RetLinha &= pipe(RS("NUM_DOC").ToString.Trim)
            RetLinha &= pipe(Format(RS("DT_DOC"), "ddMMyyyy"))

            ' DT_E_S may be empty, including when the column is null. An empty value is written as
            ' an empty field rather than formatted; only a filled value becomes ddMMyyyy.
            If RS("DT_E_S").ToString.Trim.Length = 0 Then
                RetLinha &= pipe(RS("DT_E_S").ToString.Trim)
            Else
                RetLinha &= pipe(Format(RS("DT_E_S"), "ddMMyyyy"))
            End If

            RetLinha &= pipe(RS("VL_DOC").ToString.Trim)
            RetLinha &= pipe(RS("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(RS("COD_INF").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            ' CODVER is compared as a string, character by character. This works for zero-padded
            ' three-digit codes: "005" fails, while "006" and "010" pass. When the test fails,
            ' CHV_DOCe is left out entirely, so the line has one field fewer rather than an empty
            ' one.
            If CODVER >= "006" Then
                RetLinha &= pipe(RS("CHV_DOCe").ToString.Trim)
            End If

        Else

            RetLinha &= pipe(Registro("COD_PART").ToString.Trim)
            RetLinha &= pipe(Registro("COD_MOD").ToString.Trim)
            ' Same two-digit padding of COD_SIT as in the reader branch.
            RetLinha &= pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
            RetLinha &= pipe(Registro("SER").ToString.Trim)
            RetLinha &= pipe(Registro("SUB").ToString.Trim)
            RetLinha &= pipe(Registro("NUM_DOC").ToString.Trim)
            RetLinha &= pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))

            If Registro("DT_E_S").ToString.Trim.Length = 0 Then
                RetLinha &= pipe(Registro("DT_E_S").ToString.Trim)

            Else

                RetLinha &= pipe(Format(Registro("DT_E_S"), "ddMMyyyy"))

            End If

            RetLinha &= pipe(Registro("VL_DOC").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(Registro("COD_INF").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            ' Same version gate as the reader branch. Both branches must change together, or the
            ' field count will differ by source.
            If CODVER >= "006" Then
                RetLinha &= pipe(Registro("CHV_DOCe").ToString.Trim)
            End If

        End If

        C500 = RetLinha & "|"

    End Function


    '       Bloco C - Documentos Fiscais II - Códigos 06, 28 e 29 (Energia Elétrica e Água Canalizada) 
    'DM_REGISTRO_C501:
    'REG: Texto fixo contendo "C501";
    'CST_PIS: Código da Situação Tributária referente ao PIS;
    'VL_ITEM: Valor do item;
    'NAT_BC_CRED: Código da base de cálculo do crédito, conforme a Tabela 4.3.6;
    'VL_BC_PIS: Valor da base de cálculo do PIS;
    'ALIQ_PIS: Alíquota do PIS (em percentual);
    'VL_PIS: Valor do PIS;
    'COD_CTA: Código da conta analítica contábil debitada/creditada.
    Public Function C501(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Unlike C491, there is no quantity pair here, so the line always has the same number of
        ' fields. NAT_BC_CRED sits between the item value and the PIS base.
        Dim RetLinha As String = "C501"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("CST_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)

            ' Account code is blanked under the same LimparCOD_CTA rule as the other detail lines.
            If LimparCOD_CTA = "S" Then

                RetLinha &= pipe("")

            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)

            End If

        Else

            ' Row branch mirrors the reader branch field for field.
            RetLinha &= pipe(Registro("CST_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")

            Else
                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If

        C501 = RetLinha & "|"

    End Function


    '       Bloco C - Documentos Fiscais II - Códigos 06, 28 e 29 (Energia Elétrica e Água Canalizada) 
    'DM_REGISTRO_C505:
    'REG: Texto fixo contendo "C505";
    'CST_COFINS: Código da Situação Tributária referente ao COFINS;
    'VL_ITEM: Valor do item;
    'NAT_BC_CRED: Código da base de cálculo do crédito, conforme a Tabela 4.3.6;
    'VL_BC_COFINS: Valor da base de cálculo da COFINS;
    'ALIQ_COFINS: Alíquota do COFINS (em percentual);
    'VL_COFINS: Valor do COFINS;
    'COD_CTA: Código da conta analítica contábil debitada/creditada.


    Public Function C505(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' COFINS twin of C501, with a fixed field count and the same LimparCOD_CTA handling.
        Dim RetLinha As String = "C505"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            ' Only the account code depends on LimparCOD_CTA. The other fields are always written
            ' from the source.
            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")

            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)

            End If

        Else

            RetLinha &= pipe(Registro("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If

        C505 = RetLinha & "|"

    End Function


    ''' <summary>
    ''' Same NUM_PROC and IND_PROC pair as C489, written under code C509.
    ''' </summary>
    Public Function C509(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "C509"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(RS("IND_PROC").ToString.Trim)

        Else
            RetLinha &= pipe(Registro("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(Registro("IND_PROC").ToString.Trim)

        End If

        C509 = RetLinha & "|"

    End Function

    '////////////////////INÍCIO - REGISTRO C600/////////////////////////////////////////////////////////////////////////////////////

    Public Function C600(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Quantities and values such as QTD_CONS, QTD_CANC and the VL_ columns are written as
        ' their trimmed ToString text. Their number format, including the decimal separator, comes
        ' from the stored value and the running culture, not from this code.
        Dim RetLinha As String = "C600"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_MOD").ToString.Trim)
            RetLinha &= pipe(RS("COD_MUN").ToString.Trim)
            RetLinha &= pipe(RS("SER").ToString.Trim)
            RetLinha &= pipe(RS("SUB").ToString.Trim)
            RetLinha &= pipe(RS("COD_CONS").ToString.Trim)
            RetLinha &= pipe(RS("QTD_CONS").ToString.Trim)
            RetLinha &= pipe(RS("QTD_CANC").ToString.Trim)
            ' DT_DOC is formatted as ddMMyyyy, like DT_DOC in C500 and C800.
            RetLinha &= pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
            RetLinha &= pipe(RS("VL_DOC").ToString.Trim)
            RetLinha &= pipe(RS("VL_DESC").ToString.Trim)
            RetLinha &= pipe(RS("CONS").ToString.Trim)
            RetLinha &= pipe(RS("VL_FORN").ToString.Trim)
            RetLinha &= pipe(RS("VL_SERV_NT").ToString.Trim)
            RetLinha &= pipe(RS("VL_TERC").ToString.Trim)
            RetLinha &= pipe(RS("VL_DA").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_ICMS").ToString.Trim)
            RetLinha &= pipe(RS("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_ICMS_ST").ToString.Trim)
            RetLinha &= pipe(RS("VL_ICMS_ST").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

        Else

            ' Row branch keeps the reader branch's order, with DT_DOC again formatted as ddMMyyyy.
            RetLinha &= pipe(Registro("COD_MOD").ToString.Trim)
            RetLinha &= pipe(Registro("COD_MUN").ToString.Trim)
            RetLinha &= pipe(Registro("SER").ToString.Trim)
            RetLinha &= pipe(Registro("SUB").ToString.Trim)
            RetLinha &= pipe(Registro("COD_CONS").ToString.Trim)
            RetLinha &= pipe(Registro("QTD_CONS").ToString.Trim)
            RetLinha &= pipe(Registro("QTD_CANC").ToString.Trim)
            RetLinha &= pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
            RetLinha &= pipe(Registro("VL_DOC").ToString.Trim)
            RetLinha &= pipe(Registro("VL_DESC").ToString.Trim)
            RetLinha &= pipe(Registro("CONS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_FORN").ToString.Trim)
            RetLinha &= pipe(Registro("VL_SERV_NT").ToString.Trim)
            RetLinha &= pipe(Registro("VL_TERC").ToString.Trim)
            RetLinha &= pipe(Registro("VL_DA").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_ICMS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_ICMS_ST").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ICMS_ST").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

        End If

        C600 = RetLinha & "|"

    End Function


    Public Function C601F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Writes the code C601 even though the function is named C601F. The PIS fields have
        ' neither a quantity pair nor NAT_BC_CRED, and the account code comes last.
        Dim RetLinha As String = "C601"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("CST_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)

            ' Account code is blanked when LimparCOD_CTA equals "S"; the slot itself is kept.
            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)
            End If

        Else

            RetLinha &= pipe(Registro("CST_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)

            If LimparCOD_CTA = "S" Then

                RetLinha &= pipe("")

            Else

                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If

        C601F = RetLinha & "|"

    End Function

    Public Function C605(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' COFINS counterpart of C601, with the same five value fields followed by the account
        ' code.
        Dim RetLinha As String = "C605"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")

            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)

            End If

        Else

            RetLinha &= pipe(Registro("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")

            Else
                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)

            End If

        End If

        C605 = RetLinha & "|"

    End Function

    Public Function C609(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Same NUM_PROC and IND_PROC pair as C489, written under code C609.
        Dim RetLinha As String = "C609"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(RS("IND_PROC").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("NUM_PROC").ToString.Trim)
            RetLinha &= pipe(Registro("IND_PROC").ToString.Trim)

        End If

        C609 = RetLinha & "|"

    End Function

#End Region

#Region "Bloco C - Documentos Fiscais III - Notas Fiscais de Venda de Consumidor (Código 02)" '(a partir de 2012)"

    Public Function C800(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Unlike C500 and C600, DT_DOC goes through CDate before Format. A column holding date
        ' text is therefore parsed into a Date first, and text that is not a date makes CDate
        ' throw instead of producing a line.
        Dim RetLinha As String = "C800"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_MOD").ToString.Trim)
            ' COD_SIT is padded to two digits as in C500, so an empty value becomes "00".
            RetLinha &= pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
            RetLinha &= pipe(RS("NUM_CFE").ToString.Trim)
            RetLinha &= pipe(Format(CDate(RS("DT_DOC")), "ddMMyyyy"))
            RetLinha &= pipe(RS("VL_CFE").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)
            ' CNPJ_CPF, NR_SAT and CHV_CFE are written as stored, with no padding or digit checks
            ' here.
            RetLinha &= pipe(RS("CNPJ_CPF").ToString.Trim)
            RetLinha &= pipe(RS("NR_SAT").ToString.Trim)
            RetLinha &= pipe(RS("CHV_CFE").ToString.Trim)
            RetLinha &= pipe(RS("VL_DESC").ToString.Trim)
            RetLinha &= pipe(RS("VL_MERC").ToString.Trim)
            RetLinha &= pipe(RS("VL_OUT_DA").ToString.Trim)
            RetLinha &= pipe(RS("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS_ST").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS_ST").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("COD_MOD").ToString.Trim)
            RetLinha &= pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
            RetLinha &= pipe(Registro("NUM_CFE").ToString.Trim)
            RetLinha &= pipe(Format(CDate(Registro("DT_DOC")), "ddMMyyyy"))
            RetLinha &= pipe(Registro("VL_CFE").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("CNPJ_CPF").ToString.Trim)
            RetLinha &= pipe(Registro("NR_SAT").ToString.Trim)
            RetLinha &= pipe(Registro("CHV_CFE").ToString.Trim)
            RetLinha &= pipe(Registro("VL_DESC").ToString.Trim)
            RetLinha &= pipe(Registro("VL_MERC").ToString.Trim)
            RetLinha &= pipe(Registro("VL_OUT_DA").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ICMS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS_ST").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS_ST").ToString.Trim)

        End If

        C800 = RetLinha & "|"

    End Function


    Public Function C860(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Writes the model, NR_SAT, the date, and the DOC_INI to DOC_FIM range exactly as stored.
        ' The range is neither checked nor reordered here.
        Dim RetLinha As String = "C860"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_MOD").ToString.Trim)
            RetLinha &= pipe(RS("NR_SAT").ToString.Trim)
            ' CDate is applied before formatting, as in C800.
            RetLinha &= pipe(Format(CDate(RS("DT_DOC")), "ddMMyyyy"))
            RetLinha &= pipe(RS("DOC_INI").ToString.Trim)
            RetLinha &= pipe(RS("DOC_FIM").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("COD_MOD").ToString.Trim)
            RetLinha &= pipe(Registro("NR_SAT").ToString.Trim)
            RetLinha &= pipe(Format(CDate(Registro("DT_DOC")), "ddMMyyyy"))
            RetLinha &= pipe(Registro("DOC_INI").ToString.Trim)
            RetLinha &= pipe(Registro("DOC_FIM").ToString.Trim)

        End If

        C860 = RetLinha & "|"

    End Function


    Public Function C870(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Combined item line for both taxes. Each tax gets CST, base, rate and value in that
        ' order, with VL_DESC right after the item value. There are no quantity fields.
        Dim RetLinha As String = "C870"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("CFOP").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_DESC").ToString.Trim)
            RetLinha &= pipe(RS("CST_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)
            RetLinha &= pipe(RS("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            ' Account code is blanked under the shared LimparCOD_CTA rule.
            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)
            End If

        Else
            RetLinha &= pipe(Registro("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("CFOP").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_DESC").ToString.Trim)
            RetLinha &= pipe(Registro("CST_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)
            End If

        End If

        C870 = RetLinha & "|"

    End Function


    Public Function C880(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Quantity-based variant of C870, where QUANT_BC and ALIQ_..._QUANT take the place of base
        ' and rate. Unlike C491 and C495, these fields are written unconditionally, so a zero or
        ' empty quantity appears as its own text.
        Dim RetLinha As String = "C880"

        If Not RS Is Nothing Then
            RetLinha &= pipe(RS("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("CFOP").ToString.Trim)
            RetLinha &= pipe(RS("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(RS("VL_DESC").ToString.Trim)
            RetLinha &= pipe(RS("CST_PIS").ToString.Trim)
            RetLinha &= pipe(RS("QUANT_BC_PIS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            RetLinha &= pipe(RS("VL_PIS").ToString.Trim)
            RetLinha &= pipe(RS("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("QUANT_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            RetLinha &= pipe(RS("VL_COFINS").ToString.Trim)

            ' Account code is handled as in the other detail lines.
            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(RS("COD_CTA").ToString.Trim)
            End If

        Else
            RetLinha &= pipe(Registro("COD_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("CFOP").ToString.Trim)
            RetLinha &= pipe(Registro("VL_ITEM").ToString.Trim)
            RetLinha &= pipe(Registro("VL_DESC").ToString.Trim)
            RetLinha &= pipe(Registro("CST_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("QUANT_BC_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            RetLinha &= pipe(Registro("VL_PIS").ToString.Trim)
            RetLinha &= pipe(Registro("CST_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
            RetLinha &= pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            RetLinha &= pipe(Registro("VL_COFINS").ToString.Trim)

            If LimparCOD_CTA = "S" Then
                RetLinha &= pipe("")
            Else
                RetLinha &= pipe(Registro("COD_CTA").ToString.Trim)
            End If

        End If

        C880 = RetLinha & "|"

    End Function

    Public Function C990(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        ' Closes block C with QTD_LIN_C_FED exactly as stored. No line count is computed here, so
        ' whatever number the source holds is what appears.
        Dim RetLinha As String = "C990"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("QTD_LIN_C_FED").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("QTD_LIN_C_FED").ToString.Trim)

        End If

        C990 = RetLinha & "|"

    End Function

#End Region

#End Region

#Region "BLOCO D"

    ''' <summary>
    ''' Opens block D with the IND_MOV_FED flag taken as stored.
    ''' </summary>
    Public Function D001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "D001"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("IND_MOV_FED").ToString.Trim)
        Else

            RetLinha &= pipe(Registro("IND_MOV_FED").ToString.Trim)

        End If

        D001 = RetLinha & "|"

    End Function

    ''' <summary>
    ''' Writes CNPJ as trimmed text. No digits are stripped, padded or checked here, so the source
    ''' must already hold the form the line needs.
    ''' </summary>
    Public Function D010(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim RetLinha As String = "D010"

        If Not RS Is Nothing Then

            RetLinha &= pipe(RS("CNPJ").ToString.Trim)

        Else

            RetLinha &= pipe(Registro("CNPJ").ToString.Trim)

        End If

        D010 = RetLinha & "|"

    End Function

#End Region

End Class
