' Builds single text lines for a pipe-delimited fiscal output, with one public function per record
' code, from P200 through 1501. Each function follows the same path: it seeds the line with its
' fixed record code and reads a fixed list of columns. The columns come from the open
' OleDbDataReader when one is passed, or from the DataRow when the reader is Nothing. Each value
' is trimmed, passed through the class's pipe helper, and the line is closed with a final "|".
' None of these functions writes output; each returns its string, so the caller chooses which
' function runs for each source row and in what order the lines are emitted. The functions that
' carry an account code column read the shared LimparCOD_CTA setting but never change it.
Imports System.Data.OleDb

Partial Public Class TORROREXAppGerarTXTFederalRegistros

    ''' <summary>
    ''' Returns the P200 line: the code followed by six values in fixed order. When RS is not
    ''' Nothing, the reader's current row is used and Registro is never touched, so Registro may be
    ''' Nothing in that case. When RS is Nothing, Registro must hold all six columns. Neither
    ''' parameter is reassigned, so taking them ByRef has no effect on the caller's variables.
    ''' </summary>
    Public Function P200(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim mLinha As String

        mLinha = "P200"

        ' Reading a reader column by name needs the reader already positioned on a row by a prior
        ' Read. A column name the query did not return raises an exception instead of producing an
        ' empty field.
        If Not RS Is Nothing Then

            ' ToString on a DBNull value gives an empty string, so a null column becomes an empty
            ' field rather than an error. Trim strips the spaces that fixed-width character
            ' columns may carry.
            mLinha = mLinha & pipe(RS("PER_REF").ToString.Trim)
            ' Numeric columns are converted with ToString, which follows the current thread
            ' culture. Under a culture that uses a comma as decimal separator, a value of 1234.5
            ' is written as 1234,5.
            mLinha = mLinha & pipe(RS("VL_TOT_CONT_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_TOT_AJ_REDUC").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_TOT_AJ_ACRES").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_TOT_CONT_DEV").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_REC").ToString.Trim)

        Else

            ' The DataRow branch must list the same columns in the same order as the reader
            ' branch. A field's position in the line comes only from the order of these appends,
            ' so adding or moving a column in one branch alone shifts every later field for that
            ' source.
            mLinha = mLinha & pipe(Registro("PER_REF").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_CONT_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_AJ_REDUC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_AJ_ACRES").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_CONT_DEV").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_REC").ToString.Trim)

        End If

        ' The closing "|" is added once, after all fields, whatever pipe returned for the last
        ' value.
        mLinha = mLinha & "|"

        Return mLinha

    End Function


    ''' <summary>
    ''' Returns the P990 line with a single value. QTD_LIN_P is taken from the source as stored;
    ''' nothing here counts lines, so the caller or the query must supply the correct total.
    ''' </summary>
    Public Function P990(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim mLinha As String

        mLinha = "P990"

        ' As in every function here, a non-Nothing reader takes precedence, and the row is only
        ' consulted when the reader is Nothing.
        If Not RS Is Nothing Then
            mLinha = mLinha & pipe(RS("QTD_LIN_P").ToString.Trim)
        Else
            mLinha = mLinha & pipe(Registro("QTD_LIN_P").ToString.Trim)
        End If

        mLinha = mLinha & "|"

        Return mLinha

    End Function


    'REGISTRO 1001: ABERTURA DO BLOCO 1
    Public Function R_1001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' Builds the 1001 line from the one flag column IND_MOV_FED. The result is always the
        ' code, one piped value and the closing "|", regardless of the flag's content.
        Dim mLinha As String


        mLinha = "1001"

        If Not RS Is Nothing Then
            mLinha = mLinha & pipe(RS("IND_MOV_FED").ToString.Trim)
        Else
            mLinha = mLinha & pipe(Registro("IND_MOV_FED").ToString.Trim)
        End If


        mLinha = mLinha & "|"


        Return mLinha

    End Function


    ''' <summary>
    ''' Returns the 1010 line with six values. The last value is a date formatted by Format, and the
    ''' others are trimmed text.
    ''' </summary>
    Public Function R_1010(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1010"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("NUM_PROC").ToString.Trim)
            mLinha = mLinha & pipe(RS("ID_SEC_JUD").ToString.Trim)
            mLinha = mLinha & pipe(RS("ID_VARA").ToString.Trim)
            mLinha = mLinha & pipe(RS("IND_NAT_ACAO").ToString.Trim)
            mLinha = mLinha & pipe(RS("DESC_DEC_JUD").ToString.Trim)
            ' Format with "ddMMyyyy" writes day, month and four-digit year as eight digits with no
            ' separators, and pads day and month to two digits. This value goes through Format
            ' instead of ToString and Trim, so its shape is controlled by the pattern, not by the
            ' column's text.
            mLinha = mLinha & pipe(Format(RS("DT_SENT_JUD"), "ddMMyyyy"))

        Else

            mLinha = mLinha & pipe(Registro("NUM_PROC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ID_SEC_JUD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ID_VARA").ToString.Trim)
            mLinha = mLinha & pipe(Registro("IND_NAT_ACAO").ToString.Trim)
            mLinha = mLinha & pipe(Registro("DESC_DEC_JUD").ToString.Trim)
            ' The row branch uses the same date pattern, so both sources give the same eight-digit
            ' form for the same date.
            mLinha = mLinha & pipe(Format(Registro("DT_SENT_JUD"), "ddMMyyyy"))

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function


    ''' <summary>
    ''' Returns the 1011 line, the widest in this part of the class with 25 values. DT_OPER is the
    ''' only formatted date among them; all the others go through ToString and Trim.
    ''' </summary>
    Public Function R_1011(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String



        mLinha = "1011"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("REG_REF").ToString.Trim)
            mLinha = mLinha & pipe(RS("CHAVE_DOC").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_ITEM").ToString.Trim)
            ' The operation date is the fifth field. Inserting any column before it moves it,
            ' along with every later field, one position to the right.
            mLinha = mLinha & pipe(Format(RS("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(RS("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(RS("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("CST_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_COFINS").ToString.Trim)
            ' The eight suspended PIS and COFINS columns follow the regular ones in the same
            ' order: CST, base, rate, value. Both branches keep that grouping.
            mLinha = mLinha & pipe(RS("CST_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("CST_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_CTA").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(RS("DESC_DOC_OPER").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("REG_REF").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CHAVE_DOC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_ITEM").ToString.Trim)
            ' Same date pattern as the reader branch above, so the fifth field has the same
            ' eight-digit form from either source.
            mLinha = mLinha & pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(Registro("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_PIS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_COFINS_SUSP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_CTA").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("DESC_DOC_OPER").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1020 line with three values, ending in the DT_DEC_ADM date in eight-digit
    ''' ddMMyyyy form.
    ''' </summary>
    Public Function R_1020(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1020"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("NUM_PROC").ToString.Trim)
            mLinha = mLinha & pipe(RS("IND_NAT_ACAO").ToString.Trim)
            ' The date passes through Format, not Trim, so its text comes only from the pattern.
            mLinha = mLinha & pipe(Format(RS("DT_DEC_ADM"), "ddMMyyyy"))

        Else

            mLinha = mLinha & pipe(Registro("NUM_PROC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("IND_NAT_ACAO").ToString.Trim)
            mLinha = mLinha & pipe(Format(Registro("DT_DEC_ADM"), "ddMMyyyy"))

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1050 line with 18 values. It is the only function here whose first field is a
    ''' date. The third value is read from the column named CaixaEntrada in both branches.
    ''' </summary>
    Public Function R_1050(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1050"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(Format(RS("DT_REF"), "ddMMyyyy"))
            mLinha = mLinha & pipe(RS("IND_AJ_BC").ToString.Trim)
            ' The column name here does not follow the upper-case pattern of the other columns.
            ' The query or table feeding this function must expose a column with exactly this
            ' name, or the lookup fails.
            mLinha = mLinha & pipe(RS("CaixaEntrada").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_TOT").ToString.Trim)
            ' The eleven VL_AJ_CST columns are written one by one as stored. Nothing here checks
            ' them against VL_AJ_TOT, so any consistency between the total and its parts must
            ' already hold in the source data.
            mLinha = mLinha & pipe(RS("VL_AJ_CST01").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST02").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST03").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST04").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST05").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST06").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST07").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST08").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST09").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST49").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_AJ_CST99").ToString.Trim)
            mLinha = mLinha & pipe(RS("IND_APROP").ToString.Trim)
            mLinha = mLinha & pipe(RS("NUM_REC").ToString.Trim)
            mLinha = mLinha & pipe(RS("INFO_COMPL").ToString.Trim)

        Else

            ' The row branch repeats the same 18 columns in the same order, including CaixaEntrada
            ' in third place.
            mLinha = mLinha & pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
            mLinha = mLinha & pipe(Registro("IND_AJ_BC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CaixaEntrada").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_TOT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST01").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST02").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST03").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST04").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST05").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST06").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST07").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST08").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST09").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST49").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_AJ_CST99").ToString.Trim)
            mLinha = mLinha & pipe(Registro("IND_APROP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NUM_REC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("INFO_COMPL").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function


    ''' <summary>
    ''' Returns the 1100 line with 17 values. It reads the same column names, in the same order, as
    ''' R_1500 and differs only in the record code written first. A change to the column list of one
    ''' usually needs the same change in the other.
    ''' </summary>
    Public Function R_1100(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1100"

        If Not RS Is Nothing Then

            ' PER_APU_CRED goes through ToString, not Format. Whatever text the source holds for
            ' the period is written as is, only trimmed.
            mLinha = mLinha & pipe(RS("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("CNPJ_SUC").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_EXT_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_TOT_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DESC_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PER_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DCOMP_PA_ANT").ToString.Trim)
            ' The columns after this one are written exactly as read. No arithmetic links the
            ' balances and movements here, so SLD_CRED_FIM is not derived from the values before
            ' it.
            mLinha = mLinha & pipe(RS("SD_CRED_DISP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DESC_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PER_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DCOMP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_TRANS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_OUT").ToString.Trim)
            mLinha = mLinha & pipe(RS("SLD_CRED_FIM").ToString.Trim)

        Else

            ' Keep this list aligned with the reader branch, since field positions depend on
            ' append order alone.
            mLinha = mLinha & pipe(Registro("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CNPJ_SUC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_EXT_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DESC_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PER_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DCOMP_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SD_CRED_DISP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DESC_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PER_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DCOMP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_TRANS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_OUT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SLD_CRED_FIM").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1101 line with 21 values. When LimparCOD_CTA equals "S", the account code is
    ''' written as an empty field instead of the stored COD_CTA. R_1210 and R_1501 apply the same
    ''' switch.
    ''' </summary>
    Public Function R_1101(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1101"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_ITEM").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_MOD").ToString.Trim)
            mLinha = mLinha & pipe(RS("SER").ToString.Trim)
            mLinha = mLinha & pipe(RS("SUB_SER").ToString.Trim)
            mLinha = mLinha & pipe(RS("NUM_DOC").ToString.Trim)
            ' The seventh field is the operation date in eight-digit ddMMyyyy form.
            mLinha = mLinha & pipe(Format(RS("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(RS("CHV_NFE").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(RS("CFOP").ToString.Trim)
            mLinha = mLinha & pipe(RS("NAT_BC_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("IND_ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_PIS").ToString.Trim)
            ' Only the exact value "S" blanks the account code; any other value of LimparCOD_CTA
            ' keeps the stored COD_CTA.
            If LimparCOD_CTA = "S" Then
                ' An empty string is still passed through pipe, so the line keeps all 21 fields
                ' and COD_CCUS and later columns stay in the same positions as when the account
                ' code is written.
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(RS("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(RS("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(RS("DESC_COMPL").ToString.Trim)
            mLinha = mLinha & pipe(RS("PER_ESCRIT").ToString.Trim)
            mLinha = mLinha & pipe(RS("CNPJ").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_ITEM").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_MOD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SUB_SER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NUM_DOC").ToString.Trim)
            mLinha = mLinha & pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(Registro("CHV_NFE").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CFOP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NAT_BC_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_PIS").ToString.Trim)
            ' The row branch applies the same LimparCOD_CTA test, so the blanking does not depend
            ' on which source was passed.
            If LimparCOD_CTA = "S" Then
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(Registro("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("DESC_COMPL").ToString.Trim)
            mLinha = mLinha & pipe(Registro("PER_ESCRIT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CNPJ").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1102 line with three PIS credit values, each written as trimmed text in fixed
    ''' order.
    ''' </summary>
    Public Function R_1102(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1102"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("VL_CRED_PIS_TRIB_MI").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PIS_NT_MI").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PIS_EXP").ToString.Trim)

        Else

            ' Same three columns as the reader branch, in the same order.
            mLinha = mLinha & pipe(Registro("VL_CRED_PIS_TRIB_MI").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PIS_NT_MI").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PIS_EXP").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1200 line with ten values. The last value, DT_RECOL, is formatted as an
    ''' eight-digit date, and the others are trimmed text.
    ''' </summary>
    Public Function R_1200(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1200"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("PER_APUR_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("NAT_CONT_REC").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CONT_APUR").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PIS_DESC").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CONT_DEV").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_OUT_DED").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CONT_EXT").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_MUL").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_JUR").ToString.Trim)
            ' Because the date is the last field, it sits just before the closing "|" added after
            ' the branch.
            mLinha = mLinha & pipe(Format(RS("DT_RECOL"), "ddMMyyyy"))

        Else

            mLinha = mLinha & pipe(Registro("PER_APUR_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NAT_CONT_REC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CONT_APUR").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PIS_DESC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CONT_DEV").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_OUT_DED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CONT_EXT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_MUL").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_JUR").ToString.Trim)
            mLinha = mLinha & pipe(Format(Registro("DT_RECOL"), "ddMMyyyy"))

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1210 line with ten values. CNPJ comes first and DT_OPER fourth. COD_CTA, the
    ''' ninth value, is subject to the same LimparCOD_CTA blanking as in R_1101.
    ''' </summary>
    Public Function R_1210(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1210"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("CNPJ").ToString.Trim)
            mLinha = mLinha & pipe(RS("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(Format(RS("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(RS("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_PIS").ToString.Trim)
            ' An empty field replaces the account code when the setting is "S". DESC_COMPL then
            ' remains the tenth field either way.
            If LimparCOD_CTA = "S" Then
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(RS("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(RS("DESC_COMPL").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("CNPJ").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(Registro("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_PIS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_PIS").ToString.Trim)
            ' Same switch in the row branch, so both sources produce the same field count.
            If LimparCOD_CTA = "S" Then
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(Registro("DESC_COMPL").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1220 line with four values: period, origin, credit code and value, all as
    ''' trimmed text.
    ''' </summary>
    Public Function R_1220(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1220"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1300 line with seven values, all passed through ToString and Trim with no date
    ''' formatting.
    ''' </summary>
    Public Function R_1300(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1300"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("IND_NAT_RET").ToString.Trim)
            mLinha = mLinha & pipe(RS("PR_REC_RET").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_RET_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_RET_DED").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_RET_PER").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_RET_DCOMP").ToString.Trim)
            ' SLD_RET is written as stored and is not computed from the amounts before it.
            mLinha = mLinha & pipe(RS("SLD_RET").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("IND_NAT_RET").ToString.Trim)
            mLinha = mLinha & pipe(Registro("PR_REC_RET").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_RET_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_RET_DED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_RET_PER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_RET_DCOMP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SLD_RET").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1500 line from the same 17 columns, in the same order, that R_1100 reads. Only
    ''' the record code differs, so the two functions can be fed by queries with the same column
    ''' list.
    ''' </summary>
    Public Function R_1500(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1500"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("CNPJ_SUC").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_EXT_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_TOT_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DESC_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PER_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DCOMP_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(RS("SD_CRED_DISP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DESC_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_PER_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_DCOMP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_TRANS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_CRED_OUT").ToString.Trim)
            mLinha = mLinha & pipe(RS("SLD_CRED_FIM").ToString.Trim)

        Else

            ' The row branch must stay in step with the reader branch above and with R_1100's
            ' list.
            mLinha = mLinha & pipe(Registro("PER_APU_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CNPJ_SUC").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_EXT_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_TOT_CRED_APU").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DESC_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PER_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DCOMP_PA_ANT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SD_CRED_DISP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DESC_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_PER_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_DCOMP_EFD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_TRANS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_CRED_OUT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SLD_CRED_FIM").ToString.Trim)

        End If


        mLinha = mLinha & "|"

        Return mLinha

    End Function

    ''' <summary>
    ''' Returns the 1501 line with 21 values. It has the same layout as R_1101 except that the four
    ''' tax columns are the COFINS ones (CST, base, rate, value) instead of PIS. It uses the same
    ''' LimparCOD_CTA blanking of the seventeenth value.
    ''' </summary>
    Public Function R_1501(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim mLinha As String


        mLinha = "1501"

        If Not RS Is Nothing Then

            mLinha = mLinha & pipe(RS("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_ITEM").ToString.Trim)
            mLinha = mLinha & pipe(RS("COD_MOD").ToString.Trim)
            mLinha = mLinha & pipe(RS("SER").ToString.Trim)
            mLinha = mLinha & pipe(RS("SUB_SER").ToString.Trim)
            mLinha = mLinha & pipe(RS("NUM_DOC").ToString.Trim)
            mLinha = mLinha & pipe(Format(RS("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(RS("CHV_NFE").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(RS("CFOP").ToString.Trim)
            mLinha = mLinha & pipe(RS("NAT_BC_CRED").ToString.Trim)
            mLinha = mLinha & pipe(RS("IND_ORIG_CRED").ToString.Trim)
            ' These four COFINS columns take the positions that R_1101 gives to its PIS columns,
            ' so field numbering matches between the two lines.
            mLinha = mLinha & pipe(RS("CST_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_BC_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("ALIQ_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(RS("VL_COFINS").ToString.Trim)
            ' As in R_1101, only "S" blanks the account code, and the empty field keeps later
            ' columns in place.
            If LimparCOD_CTA = "S" Then
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(RS("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(RS("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(RS("DESC_COMPL").ToString.Trim)
            mLinha = mLinha & pipe(RS("PER_ESCRIT").ToString.Trim)
            mLinha = mLinha & pipe(RS("CNPJ").ToString.Trim)

        Else

            mLinha = mLinha & pipe(Registro("COD_PART").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_ITEM").ToString.Trim)
            mLinha = mLinha & pipe(Registro("COD_MOD").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("SUB_SER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NUM_DOC").ToString.Trim)
            mLinha = mLinha & pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))
            mLinha = mLinha & pipe(Registro("CHV_NFE").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_OPER").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CFOP").ToString.Trim)
            mLinha = mLinha & pipe(Registro("NAT_BC_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CST_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_BC_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("ALIQ_COFINS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("VL_COFINS").ToString.Trim)
            ' The row branch repeats the switch, so the output does not depend on whether a reader
            ' or a row was supplied.
            If LimparCOD_CTA = "S" Then
                mLinha = mLinha & pipe(CStr(""))
            Else
                mLinha = mLinha & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            mLinha = mLinha & pipe(Registro("COD_CCUS").ToString.Trim)
            mLinha = mLinha & pipe(Registro("DESC_COMPL").ToString.Trim)
            mLinha = mLinha & pipe(Registro("PER_ESCRIT").ToString.Trim)
            mLinha = mLinha & pipe(Registro("CNPJ").ToString.Trim)

        End If


        ' Every line ends with this final "|", after the last piped value.
        mLinha = mLinha & "|"

        Return mLinha

    End Function

End Class
