' Turns one source row per call into one pipe-separated text line for a C-series register. Each
' line is the register code, then each field passed through pipe, then a closing "|". When an
' OleDbDataReader is given, the fields come from its current row; otherwise they come from the
' DataRow, and both branches read the same column names in the same order, so a layout change has
' to be made in both. The functions share the class-level LimparCOD_CTA setting, which blanks
' COD_CTA wherever it appears. Several PIS and COFINS lines also blank their quantity-based fields
' when the quantity base is zero. Each function keeps no state between calls and only returns the
' built string.
#Region "Imports"


#End Region

Partial Public Class TORROREXAppGerarTXTFederalRegistros


    ''' <summary>
    ''' Builds the C180 line with seven fields after the code: model, the DT_DOC_INI and DT_DOC_FIN
    ''' dates, item code, NCM, EX_IPI and total item value. ByRef hands nothing back to the caller,
    ''' because neither parameter is reassigned anywhere in the function.
    ''' </summary>
    Public Function C180(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C180"

        ' The reader takes precedence whenever it is not Nothing, and Registro is then never read,
        ' so it may be Nothing. If both are Nothing, the first Registro lookup in the Else branch
        ' throws a NullReferenceException. A column name missing from the source throws an
        ' exception instead of producing an empty field.
        If RS IsNot Nothing Then
            ' ToString on a DBNull column gives an empty string, so a null column becomes an empty
            ' field instead of an error. Trim drops leading and trailing spaces so they do not end
            ' up inside the field.
            Retorno += pipe(RS("COD_MOD").ToString.Trim)
            ' Format with ddMMyyyy writes a two-digit day, a two-digit month and a four-digit year
            ' as eight characters with no separators, which only works this way when the column
            ' holds a date value.
            Retorno += pipe(Format(RS("DT_DOC_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(RS("DT_DOC_FIN"), "ddMMyyyy"))
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            Retorno += pipe(RS("COD_NCM").ToString.Trim)
            Retorno += pipe(RS("EX_IPI").ToString.Trim)
            ' Amounts are written with plain ToString, so the decimal separator and the number of
            ' decimals come from the current culture and the column's stored value. No rounding or
            ' padding is applied here.
            Retorno += pipe(RS("VL_TOT_ITEM").ToString.Trim)
        Else
            ' Same fields in the same order as the reader branch. If the two branches drift apart,
            ' lines built from a DataRow and from a reader will no longer match.
            Retorno += pipe(Registro("COD_MOD").ToString.Trim)
            Retorno += pipe(Format(Registro("DT_DOC_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(Registro("DT_DOC_FIN"), "ddMMyyyy"))
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            Retorno += pipe(Registro("COD_NCM").ToString.Trim)
            Retorno += pipe(Registro("EX_IPI").ToString.Trim)
            Retorno += pipe(Registro("VL_TOT_ITEM").ToString.Trim)
        End If

        ' The trailing "|" closes the line after the last field, so the line ends in a pipe even
        ' when that last field is empty.
        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Builds a PIS line with ten fields after the code: CST, CFOP, item value, discount, value
    ''' base, rate, quantity base, quantity rate, PIS amount and account code.
    ''' </summary>
    Public Function C181(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C181"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_PIS").ToString.Trim)
            Retorno += pipe(RS("CFOP").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_DESC").ToString.Trim)
            Retorno += pipe(RS("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS").ToString.Trim)
            ' Val only accepts a period as the decimal separator and stops at the first character
            ' it cannot read, so commas are turned into periods just for this test. Example:
            ' "2,5000" becomes "2.5000", Val gives 2.5, and both quantity fields are written in
            ' their original comma form. "0,0000", an empty column or a null column all give 0.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                ' Both slots are still emitted as empty fields, so VL_PIS and COD_CTA keep the
                ' same positions in the line whether or not a quantity base exists.
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_PIS").ToString.Trim)
            ' LimparCOD_CTA is compared with an exact uppercase "S", so any other value, including
            ' "s" or an empty string, keeps the account code. Blanking keeps the field slot, so
            ' the number of fields in the line does not change.
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_PIS").ToString.Trim)
            Retorno += pipe(Registro("CFOP").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_DESC").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS").ToString.Trim)
            ' Same zero test as in the reader branch. Text that does not start with a number, such
            ' as a letter, also makes Val return 0, so such a quantity is dropped along with its
            ' rate.
            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' COFINS counterpart of C181, with the same layout and the same blanking rules, reading the
    ''' COFINS columns where C181 reads the PIS ones. A change to either layout usually needs the
    ''' same change in the other.
    ''' </summary>
    Public Function C185(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C185"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_COFINS").ToString.Trim)
            Retorno += pipe(RS("CFOP").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_DESC").ToString.Trim)
            Retorno += pipe(RS("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS").ToString.Trim)
            ' Same comma-to-period zero test as in C181: a zero, empty or null COFINS quantity
            ' base blanks both the quantity and its rate.
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_COFINS").ToString.Trim)
            Retorno += pipe(Registro("CFOP").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_DESC").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS").ToString.Trim)
            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Two fields, NUM_PROC and IND_PROC, with no conversion beyond trimming, so an empty column
    ''' simply produces an empty field.
    ''' </summary>
    Public Function C188(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C188"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("NUM_PROC").ToString.Trim)
            Retorno += pipe(RS("IND_PROC").ToString.Trim)
        Else
            Retorno += pipe(Registro("NUM_PROC").ToString.Trim)
            Retorno += pipe(Registro("IND_PROC").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Despite the F in the function name, the line it writes starts with "C190", so callers use
    ''' C190F to get a C190 line. The layout matches C180 except that the two dates come from
    ''' DT_REF_INI and DT_REF_FIN.
    ''' </summary>
    Public Function C190F(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C190"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_MOD").ToString.Trim)
            Retorno += pipe(Format(RS("DT_REF_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(RS("DT_REF_FIN"), "ddMMyyyy"))
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            Retorno += pipe(RS("COD_NCM").ToString.Trim)
            Retorno += pipe(RS("EX_IPI").ToString.Trim)
            Retorno += pipe(RS("VL_TOT_ITEM").ToString.Trim)
        Else
            Retorno += pipe(Registro("COD_MOD").ToString.Trim)
            Retorno += pipe(Format(Registro("DT_REF_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(Registro("DT_REF_FIN"), "ddMMyyyy"))
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            Retorno += pipe(Registro("COD_NCM").ToString.Trim)
            Retorno += pipe(Registro("EX_IPI").ToString.Trim)
            Retorno += pipe(Registro("VL_TOT_ITEM").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Follows the same field rules as C181, but with CNPJ_CPF_PART placed first, so every later
    ''' field sits one position further to the right than in C181.
    ''' </summary>
    Public Function C191(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C191"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CNPJ_CPF_PART").ToString.Trim)
            Retorno += pipe(RS("CST_PIS").ToString.Trim)
            Retorno += pipe(RS("CFOP").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_DESC").ToString.Trim)
            Retorno += pipe(RS("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS").ToString.Trim)
            ' Same zero test on the quantity base as in C181. Example: a value of "0,00" becomes
            ' "0.00", Val gives 0, and both quantity slots are emitted empty.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CNPJ_CPF_PART").ToString.Trim)
            Retorno += pipe(Registro("CST_PIS").ToString.Trim)
            Retorno += pipe(Registro("CFOP").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_DESC").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS").ToString.Trim)
            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Writes the code "C195" despite the F in the function name. It is the COFINS counterpart of
    ''' C191, with CNPJ_CPF_PART first and the same zero-quantity and LimparCOD_CTA rules.
    ''' </summary>
    Public Function C195F(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C195"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CNPJ_CPF_PART").ToString.Trim)
            Retorno += pipe(RS("CST_COFINS").ToString.Trim)
            Retorno += pipe(RS("CFOP").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_DESC").ToString.Trim)
            Retorno += pipe(RS("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS").ToString.Trim)
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CNPJ_CPF_PART").ToString.Trim)
            Retorno += pipe(Registro("CST_COFINS").ToString.Trim)
            Retorno += pipe(Registro("CFOP").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_DESC").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS").ToString.Trim)
            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Same layout as C188, reading NUM_PROC and IND_PROC; only the register code at the start of
    ''' the line differs.
    ''' </summary>
    Public Function C198(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C198"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("NUM_PROC").ToString.Trim)
            Retorno += pipe(RS("IND_PROC").ToString.Trim)
        Else
            Retorno += pipe(Registro("NUM_PROC").ToString.Trim)
            Retorno += pipe(Registro("IND_PROC").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Five fields: COD_DOC_IMP, NUM_DOC_IMP, VL_PIS_IMP, VL_COFINS_IMP and NUM_ACDRAW. Each is
    ''' passed through with trimming only, so an empty NUM_ACDRAW gives an empty last field before
    ''' the closing pipe.
    ''' </summary>
    Public Function C199(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C199"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_DOC_IMP").ToString.Trim)
            Retorno += pipe(RS("NUM_DOC_IMP").ToString.Trim)
            Retorno += pipe(RS("VL_PIS_IMP").ToString.Trim)
            Retorno += pipe(RS("VL_COFINS_IMP").ToString.Trim)
            Retorno += pipe(RS("NUM_ACDRAW").ToString.Trim)
        Else
            Retorno += pipe(Registro("COD_DOC_IMP").ToString.Trim)
            Retorno += pipe(Registro("NUM_DOC_IMP").ToString.Trim)
            Retorno += pipe(Registro("VL_PIS_IMP").ToString.Trim)
            Retorno += pipe(Registro("VL_COFINS_IMP").ToString.Trim)
            Retorno += pipe(Registro("NUM_ACDRAW").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Holds a date range, first and last document numbers, VL_DOC and VL_DOC_CANC. The two dates
    ''' use the same ddMMyyyy conversion as C180, and the numbers and values are written as stored.
    ''' </summary>
    Public Function C380(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C380"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_MOD").ToString.Trim)
            Retorno += pipe(Format(RS("DT_DOC_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(RS("DT_DOC_FIN"), "ddMMyyyy"))
            Retorno += pipe(RS("NUM_DOC_INI").ToString.Trim)
            Retorno += pipe(RS("NUM_DOC_FIN").ToString.Trim)
            Retorno += pipe(RS("VL_DOC").ToString.Trim)
            Retorno += pipe(RS("VL_DOC_CANC").ToString.Trim)
        Else
            Retorno += pipe(Registro("COD_MOD").ToString.Trim)
            Retorno += pipe(Format(Registro("DT_DOC_INI"), "ddMMyyyy"))
            Retorno += pipe(Format(Registro("DT_DOC_FIN"), "ddMMyyyy"))
            Retorno += pipe(Registro("NUM_DOC_INI").ToString.Trim)
            Retorno += pipe(Registro("NUM_DOC_FIN").ToString.Trim)
            Retorno += pipe(Registro("VL_DOC").ToString.Trim)
            Retorno += pipe(Registro("VL_DOC_CANC").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Unlike C181, C191 and C481, this function writes QUANT_BC_PIS and ALIQ_PIS_QUANT without the
    ''' zero test. A zero quantity therefore appears as its text, such as "0" or "0,000", and not as
    ''' an empty field. COD_ITEM comes second, right after the CST.
    ''' </summary>
    Public Function C381(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C381"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_PIS").ToString.Trim)
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS").ToString.Trim)
            ' Written straight from the column text: a DBNull becomes an empty field, but a stored
            ' zero stays visible in the line.
            Retorno += pipe(RS("QUANT_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Retorno += pipe(RS("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_PIS").ToString.Trim)
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS").ToString.Trim)
            Retorno += pipe(Registro("QUANT_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Retorno += pipe(Registro("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' COFINS counterpart of C381, with the same field order and the same unconditional quantity
    ''' fields. LimparCOD_CTA is the only setting that changes the output.
    ''' </summary>
    Public Function C385(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C385"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_COFINS").ToString.Trim)
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS").ToString.Trim)
            Retorno += pipe(RS("QUANT_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            Retorno += pipe(RS("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_COFINS").ToString.Trim)
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Retorno += pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            Retorno += pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Seven fields: model, participant code, SER, SUB_SER, document number, the DT_DOC date in
    ''' ddMMyyyy and VL_DOC. Only the date is reformatted; everything else is trimmed text.
    ''' </summary>
    Public Function C395(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C395"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_MOD").ToString.Trim)
            Retorno += pipe(RS("COD_PART").ToString.Trim)
            Retorno += pipe(RS("SER").ToString.Trim)
            Retorno += pipe(RS("SUB_SER").ToString.Trim)
            Retorno += pipe(RS("NUM_DOC").ToString.Trim)
            Retorno += pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
            Retorno += pipe(RS("VL_DOC").ToString.Trim)
        Else
            Retorno += pipe(Registro("COD_MOD").ToString.Trim)
            Retorno += pipe(Registro("COD_PART").ToString.Trim)
            Retorno += pipe(Registro("SER").ToString.Trim)
            Retorno += pipe(Registro("SUB_SER").ToString.Trim)
            Retorno += pipe(Registro("NUM_DOC").ToString.Trim)
            Retorno += pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
            Retorno += pipe(Registro("VL_DOC").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Carries PIS and COFINS side by side, with twelve data fields plus COD_CTA. There is no
    ''' quantity branch here: only the value base, rate and amount of each tax are written, and
    ''' LimparCOD_CTA still controls the last field.
    ''' </summary>
    Public Function C396(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C396"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_DESC").ToString.Trim)
            Retorno += pipe(RS("NAT_BC_CRED").ToString.Trim)
            Retorno += pipe(RS("CST_PIS").ToString.Trim)
            Retorno += pipe(RS("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS").ToString.Trim)
            Retorno += pipe(RS("VL_PIS").ToString.Trim)
            Retorno += pipe(RS("CST_COFINS").ToString.Trim)
            Retorno += pipe(RS("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS").ToString.Trim)
            Retorno += pipe(RS("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_DESC").ToString.Trim)
            Retorno += pipe(Registro("NAT_BC_CRED").ToString.Trim)
            Retorno += pipe(Registro("CST_PIS").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS").ToString.Trim)
            Retorno += pipe(Registro("VL_PIS").ToString.Trim)
            Retorno += pipe(Registro("CST_COFINS").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Retorno += pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' Only identifies the fiscal printer by model, printer model, serial number and register
    ''' number. The daily totals follow in C405.
    ''' </summary>
    Public Function C400(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        ' Four fields after the code, all trimmed text, with no date or numeric handling involved.
        Dim Retorno As String = "C400"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("COD_MOD").ToString.Trim)
            Retorno += pipe(RS("ECF_MOD").ToString.Trim)
            Retorno += pipe(RS("ECF_FAB").ToString.Trim)
            Retorno += pipe(RS("ECF_CX").ToString.Trim)
        Else
            Retorno += pipe(Registro("COD_MOD").ToString.Trim)
            Retorno += pipe(Registro("ECF_MOD").ToString.Trim)
            Retorno += pipe(Registro("ECF_FAB").ToString.Trim)
            Retorno += pipe(Registro("ECF_CX").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' The DT_DOC date in ddMMyyyy, then CRO, CRZ, NUM_COO_FIN, GT_FIN and VL_BRT as stored.
    ''' Counter values keep whatever leading zeros their column text has, because only spaces are
    ''' trimmed.
    ''' </summary>
    Public Function C405(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C405"

        If RS IsNot Nothing Then
            Retorno += pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
            Retorno += pipe(RS("CRO").ToString.Trim)
            Retorno += pipe(RS("CRZ").ToString.Trim)
            Retorno += pipe(RS("NUM_COO_FIN").ToString.Trim)
            Retorno += pipe(RS("GT_FIN").ToString.Trim)
            Retorno += pipe(RS("VL_BRT").ToString.Trim)
        Else
            Retorno += pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
            Retorno += pipe(Registro("CRO").ToString.Trim)
            Retorno += pipe(Registro("CRZ").ToString.Trim)
            Retorno += pipe(Registro("NUM_COO_FIN").ToString.Trim)
            Retorno += pipe(Registro("GT_FIN").ToString.Trim)
            Retorno += pipe(Registro("VL_BRT").ToString.Trim)
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' The field order differs from C181: there are no CFOP or discount fields, and COD_ITEM sits
    ''' after VL_PIS, just before COD_CTA. The zero test on the quantity base works the same way, so
    ''' a zero base still blanks both quantity fields.
    ''' </summary>
    Public Function C481(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C481"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_PIS").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_PIS").ToString.Trim)
            ' Example: "1,000" becomes "1.000", Val gives 1, and QUANT_BC_PIS and ALIQ_PIS_QUANT
            ' are emitted as read; a null column gives an empty string, Val gives 0, and both
            ' slots are left empty.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_PIS").ToString.Trim)
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_PIS").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_PIS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_PIS").ToString.Trim)
            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_PIS").ToString.Trim)
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        Return Retorno & "|"
    End Function

    ''' <summary>
    ''' COFINS counterpart of C481, with COD_ITEM likewise placed after the tax amount and before
    ''' the account code, and the same zero test on QUANT_BC_COFINS.
    ''' </summary>
    Public Function C485(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim Retorno As String = "C485"

        If RS IsNot Nothing Then
            Retorno += pipe(RS("CST_COFINS").ToString.Trim)
            Retorno += pipe(RS("VL_ITEM").ToString.Trim)
            Retorno += pipe(RS("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(RS("ALIQ_COFINS").ToString.Trim)
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(RS("VL_COFINS").ToString.Trim)
            Retorno += pipe(RS("COD_ITEM").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Retorno += pipe(Registro("CST_COFINS").ToString.Trim)
            Retorno += pipe(Registro("VL_ITEM").ToString.Trim)
            Retorno += pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Retorno += pipe(Registro("ALIQ_COFINS").ToString.Trim)
            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                Retorno += pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                Retorno += pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                Retorno += pipe("")
                Retorno += pipe("")
            End If
            Retorno += pipe(Registro("VL_COFINS").ToString.Trim)
            Retorno += pipe(Registro("COD_ITEM").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Retorno += pipe("")
            Else
                Retorno += pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If

        ' As in the other functions, the line ends with the pipe added here, and this function
        ' adds no line break of its own.
        Return Retorno & "|"
    End Function

End Class
