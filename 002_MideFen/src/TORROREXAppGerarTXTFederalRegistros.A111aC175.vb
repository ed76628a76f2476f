' Builds one text line per call for the Block A and Block C registers, each line starting with the
' register code and closed by a final "|". Every function takes the same pair of arguments: it
' reads from the OleDb data reader when one is given and falls back to the DataRow otherwise, so a
' live query and a loaded table give the same output. Field values are trimmed text appended
' through pipe in the register's layout order. Two class-level values steer the output:
' LimparCOD_CTA set to "S" blanks the account code in A170, C170 and C175, and DT_FIN decides the
' IND_PAGTO substitution in C100. No function here writes any class state, so they can be called
' in whatever order the file layout needs.
Partial Public Class TORROREXAppGerarTXTFederalRegistros



#Region "Bloco A - Documentos Fiscais - Servicos (ISS)"

    ''' <summary>
    ''' All functions in this file share this pattern: when RS is not Nothing, Registro is never
    ''' read and may be Nothing; when RS is Nothing, Registro must be a row holding every column
    ''' named below, since looking up a missing column name throws.
    ''' </summary>
    Public Function A111(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'A111 - PROCESSOS REFERENCIADOS
        '*****************************************************
        Dim sSQL As String = "A111"

        If RS IsNot Nothing Then
            ' ToString on a DBNull column yields an empty string, so a null NUM_PROC becomes an
            ' empty field rather than an error.
            sSQL &= pipe(RS("NUM_PROC").ToString.Trim)
            sSQL &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            sSQL &= pipe(Registro("NUM_PROC").ToString.Trim)
            sSQL &= pipe(Registro("IND_PROC").ToString.Trim)
        End If

        ' The line is built left to right, so the order of the appends above is the output column
        ' order; the trailing "|" closes it after the last field.
        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' Eight fields follow the register code; the two payment dates are the only values that go
    ''' through Format, and every other value is copied as trimmed text.
    ''' </summary>
    Public Function A120(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'A120 - OPERAÇÕES REALIZADAS POR SOCIEDADES EM CONTA DE
        'PARTICIPAÇÃO E OPERAÇÕES IMOBILIÁRIAS
        '*****************************************************
        Dim sSQL As String = "A120"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("VL_TOT_SERV").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(RS("VL_PIS_IMP").ToString.Trim)
            ' Format with "ddMMyyyy" writes day, month and four-digit year with no separators,
            ' e.g. 5 March 2012 becomes 05032012.
            sSQL &= pipe(Format(RS("DT_PAG_PIS"), "ddMMyyyy"))
            sSQL &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(RS("VL_COFINS_IMP").ToString.Trim)
            ' DT_PAG_COFINS is formatted as ddMMyyyy, like DT_PAG_PIS above.
            sSQL &= pipe(Format(RS("DT_PAG_COFINS"), "ddMMyyyy"))
            sSQL &= pipe(RS("LOC_EXE_SERV").ToString.Trim)
        Else
            ' The row branch must name the same columns in the same order as the reader branch, or
            ' the two sources would give lines with shifted fields.
            sSQL &= pipe(Registro("VL_TOT_SERV").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(Registro("VL_PIS_IMP").ToString.Trim)
            sSQL &= pipe(Format(Registro("DT_PAG_PIS"), "ddMMyyyy"))
            sSQL &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("VL_COFINS_IMP").ToString.Trim)
            ' This is the same date handling as the reader branch: DT_PAG_PIS and DT_PAG_COFINS go
            ' through Format.
            sSQL &= pipe(Format(Registro("DT_PAG_COFINS"), "ddMMyyyy"))
            sSQL &= pipe(Registro("LOC_EXE_SERV").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function


    ''' <summary>
    ''' Writes seventeen fields after the register code; COD_CTA is the only value that depends on a
    ''' condition.
    ''' </summary>
    Public Function A170(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'A170 - DETALHAMENTO DE PRESTAÇÃO
        '*****************************************************
        Dim sSQL As String = "A170"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("NUM_ITEM").ToString.Trim)
            sSQL &= pipe(RS("COD_ITEM").ToString.Trim)
            sSQL &= pipe(RS("DESCR_COMPL").ToString.Trim)
            sSQL &= pipe(RS("VL_ITEM").ToString.Trim)
            sSQL &= pipe(RS("VL_DESC").ToString.Trim)
            sSQL &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            sSQL &= pipe(RS("IND_ORIG_CRED").ToString.Trim)
            sSQL &= pipe(RS("CST_PIS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_PIS").ToString.Trim)
            sSQL &= pipe(RS("VL_PIS").ToString.Trim)
            sSQL &= pipe(RS("CST_COFINS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            sSQL &= pipe(RS("VL_COFINS").ToString.Trim)
            ' LimparCOD_CTA is a class-level flag; only the text "S" blanks the account code, and
            ' the empty value is still appended so COD_CCUS keeps its position.
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(RS("COD_CTA").ToString.Trim)
            End If
            sSQL &= pipe(RS("COD_CCUS").ToString.Trim)
        Else
            sSQL &= pipe(Registro("NUM_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("COD_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("DESCR_COMPL").ToString.Trim)
            sSQL &= pipe(Registro("VL_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("VL_DESC").ToString.Trim)
            sSQL &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            sSQL &= pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            sSQL &= pipe(Registro("CST_PIS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            sSQL &= pipe(Registro("VL_PIS").ToString.Trim)
            sSQL &= pipe(Registro("CST_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("VL_COFINS").ToString.Trim)
            ' Same flag test as the reader branch, so both sources blank COD_CTA under the same
            ' setting.
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
            sSQL &= pipe(Registro("COD_CCUS").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' QTD_LIN_A is taken from the source record as it stands; nothing here counts lines, so the
    ''' caller's query or row must already hold the total for the block.
    ''' </summary>
    Public Function A990(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'A990 - ENCERRAMENTO DO BLOCO A
        '*****************************************************
        Dim sSQL As String = "A990"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("QTD_LIN_A").ToString.Trim)
        Else
            sSQL &= pipe(Registro("QTD_LIN_A").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function

#End Region


#Region "Bloco C - Documentos Fiscais I - Mercadorias (ICMS/IPI)"

    ''' <summary>
    ''' Opens Block C with the single indicator IND_MOV_FED, copied as trimmed text.
    ''' </summary>
    Public Function C001(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C001 - ABERTURA DO BLOCO C
        '*****************************************************
        Dim sSQL As String = "C001"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("IND_MOV_FED").ToString.Trim)
        Else
            sSQL &= pipe(Registro("IND_MOV_FED").ToString.Trim)
        End If
        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' CNPJ and IND_ESCRI are copied as trimmed text with no padding or formatting, so the source
    ''' must already hold them in the form the file needs.
    ''' </summary>
    Public Function C010(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C010 - IDENTIFICAÇÃO DO ESTABELECIMENTO
        '*****************************************************
        Dim sSQL As String = "C010"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("CNPJ").ToString.Trim)
            sSQL &= pipe(RS("IND_ESCRI").ToString.Trim)
        Else
            sSQL &= pipe(Registro("CNPJ").ToString.Trim)
            sSQL &= pipe(Registro("IND_ESCRI").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' The only register here whose output depends on its own values: COD_SIT decides whether the
    ''' participant, dates and amounts are written or left as empty fields, COD_MOD can blank the
    ''' participant, and IND_PAGTO can be replaced.
    ''' </summary>
    Public Function C100(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C100 - NOTA FISCAL (CÓDIGO 01), NOTA FISCAL AVULSA 
        '(CÓDIGO 1B), NOTA FISCAL DE PRODUTOR (CÓDIGO 04), NOTA 
        'FISCAL ELETRÔNICA (CODIGO 55)
        '*****************************************************
        Dim sSQL As String = "C100"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("IND_OPER").ToString.Trim)
            sSQL &= pipe(RS("IND_EMIT").ToString.Trim)
            ' The test compares the trimmed text, so only COD_SIT values exactly "2", "3" or "5"
            ' take the blank path; VB's And evaluates all three comparisons, reading the column
            ' three times.
            If RS("COD_SIT").ToString.Trim <> "2" And RS("COD_SIT").ToString.Trim <> "3" And RS("COD_SIT").ToString.Trim <> "5" Then
                ' Even with a status outside the three values, a COD_MOD of "65" writes an empty
                ' COD_PART, so that model never carries a participant code here.
                If RS("COD_MOD").ToString.Trim = "65" Then
                    sSQL &= pipe("")
                Else
                    sSQL &= pipe(RS("COD_PART").ToString.Trim)
                End If
            Else
                sSQL &= pipe("")
            End If
            sSQL &= pipe(RS("COD_MOD").ToString.Trim)
            ' COD_SIT is padded to two digits: Val turns "2" into 2 and Format writes "02"; an
            ' empty or non-numeric value gives 0 and so "00". The status tests above and below
            ' still look at the unpadded text.
            sSQL &= pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
            sSQL &= pipe(RS("SER").ToString.Trim)
            sSQL &= pipe(RS("NUM_DOC").ToString.Trim)
            sSQL &= pipe(RS("CHV_NFE").ToString.Trim)
            ' Second status test with the same three values; for them the twenty fields from
            ' DT_DOC through VL_COFINS_ST are replaced by the twenty empty values in the Else
            ' branch, so the line has the same field count either way.
            If RS("COD_SIT").ToString.Trim <> "2" And RS("COD_SIT").ToString.Trim <> "3" And RS("COD_SIT").ToString.Trim <> "5" Then
                sSQL &= pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
                ' An empty DT_E_S, including a DBNull whose ToString is empty, is written as an
                ' empty field instead of going through Format; DT_DOC on the line above gets no
                ' such check.
                If RS("DT_E_S").ToString.Trim.Length = 0 Then
                    sSQL &= pipe(RS("DT_E_S").ToString.Trim)
                Else
                    sSQL &= pipe(Format(RS("DT_E_S"), "ddMMyyyy"))
                End If
                sSQL &= pipe(RS("VL_DOC").ToString.Trim)
                ' A stored IND_PAGTO of "2" is written as "9" when the class-level DT_FIN compares
                ' at or below the text "201206"; e.g. a DT_FIN of "201203" turns "2" into "9",
                ' while "201207" leaves it as "2". Every other IND_PAGTO value is copied
                ' unchanged.
                If RS("IND_PAGTO").ToString.Trim = "2" And DT_FIN <= "201206" Then
                    sSQL &= pipe("9")
                Else
                    sSQL &= pipe(RS("IND_PAGTO").ToString.Trim)
                End If
                sSQL &= pipe(RS("VL_DESC").ToString.Trim)
                sSQL &= pipe(RS("VL_ABAT_NT").ToString.Trim)
                sSQL &= pipe(RS("VL_MERC").ToString.Trim)
                sSQL &= pipe(RS("IND_FRT").ToString.Trim)
                sSQL &= pipe(RS("VL_FRT").ToString.Trim)
                sSQL &= pipe(RS("VL_SEG").ToString.Trim)
                sSQL &= pipe(RS("VL_OUT_DA").ToString.Trim)
                sSQL &= pipe(RS("VL_BC_ICMS").ToString.Trim)
                sSQL &= pipe(RS("VL_ICMS").ToString.Trim)
                sSQL &= pipe(RS("VL_BC_ICMS_ST").ToString.Trim)
                sSQL &= pipe(RS("VL_ICMS_ST").ToString.Trim)
                sSQL &= pipe(RS("VL_IPI").ToString.Trim)
                sSQL &= pipe(RS("VL_PIS").ToString.Trim)
                sSQL &= pipe(RS("VL_COFINS").ToString.Trim)
                sSQL &= pipe(RS("VL_PIS_ST").ToString.Trim)
                sSQL &= pipe(RS("VL_COFINS_ST").ToString.Trim)
            Else
                ' Twenty empty values, one per field from DT_DOC to VL_COFINS_ST; adding or
                ' removing a field in the branch above needs the same change here and in both
                ' branches of the Registro path.
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If
        Else
            ' The row path repeats the reader path field for field, including the COD_SIT, COD_MOD
            ' and IND_PAGTO rules, so a change to one path must be made in the other.
            sSQL &= pipe(Registro("IND_OPER").ToString.Trim)
            sSQL &= pipe(Registro("IND_EMIT").ToString.Trim)
            If Registro("COD_SIT").ToString.Trim <> "2" And Registro("COD_SIT").ToString.Trim <> "3" And Registro("COD_SIT").ToString.Trim <> "5" Then
                If Registro("COD_MOD").ToString.Trim = "65" Then
                    sSQL &= pipe("")
                Else
                    sSQL &= pipe(Registro("COD_PART").ToString.Trim)
                End If
            Else
                sSQL &= pipe("")
            End If
            sSQL &= pipe(Registro("COD_MOD").ToString.Trim)
            sSQL &= pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
            sSQL &= pipe(Registro("SER").ToString.Trim)
            sSQL &= pipe(Registro("NUM_DOC").ToString.Trim)
            sSQL &= pipe(Registro("CHV_NFE").ToString.Trim)
            If Registro("COD_SIT").ToString.Trim <> "2" And Registro("COD_SIT").ToString.Trim <> "3" And Registro("COD_SIT").ToString.Trim <> "5" Then
                sSQL &= pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
                If Registro("DT_E_S").ToString.Trim.Length = 0 Then
                    sSQL &= pipe(Registro("DT_E_S").ToString.Trim)
                Else
                    sSQL &= pipe(Format(Registro("DT_E_S"), "ddMMyyyy"))
                End If
                sSQL &= pipe(Registro("VL_DOC").ToString.Trim)
                If Registro("IND_PAGTO").ToString.Trim = "2" And DT_FIN <= "201206" Then
                    sSQL &= pipe("9")
                Else
                    sSQL &= pipe(Registro("IND_PAGTO").ToString.Trim)
                End If
                sSQL &= pipe(Registro("VL_DESC").ToString.Trim)
                sSQL &= pipe(Registro("VL_ABAT_NT").ToString.Trim)
                sSQL &= pipe(Registro("VL_MERC").ToString.Trim)
                sSQL &= pipe(Registro("IND_FRT").ToString.Trim)
                sSQL &= pipe(Registro("VL_FRT").ToString.Trim)
                sSQL &= pipe(Registro("VL_SEG").ToString.Trim)
                sSQL &= pipe(Registro("VL_OUT_DA").ToString.Trim)
                sSQL &= pipe(Registro("VL_BC_ICMS").ToString.Trim)
                sSQL &= pipe(Registro("VL_ICMS").ToString.Trim)
                sSQL &= pipe(Registro("VL_BC_ICMS_ST").ToString.Trim)
                sSQL &= pipe(Registro("VL_ICMS_ST").ToString.Trim)
                sSQL &= pipe(Registro("VL_IPI").ToString.Trim)
                sSQL &= pipe(Registro("VL_PIS").ToString.Trim)
                sSQL &= pipe(Registro("VL_COFINS").ToString.Trim)
                sSQL &= pipe(Registro("VL_PIS_ST").ToString.Trim)
                sSQL &= pipe(Registro("VL_COFINS_ST").ToString.Trim)
            Else
                ' Same twenty empty values as the reader branch, keeping the row output aligned
                ' with it.
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If


        End If

        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' Nine fields are copied straight from the source with no conditions; unlike C100, COD_SIT is
    ''' written as stored, without two-digit padding.
    ''' </summary>
    Public Function C110(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C110 - INFORMAÇÃO COMPLEMENTAR DA NOTA FISCAL 
        '(CÓDIGO 01), NOTA FISCAL AVULSA (CÓDIGO 1B), NOTA 
        'FISCAL DE PRODUTOR (CÓDIGO 04), NOTA FISCAL ELETRÔNICA 
        '(CODIGO 55) E NOTA FISCAL AO CONSUMIDOR (CÓDIGO 2ISB)
        '*****************************************************
        Dim sSQL As String = "C110"
        If RS IsNot Nothing Then
            sSQL &= pipe(RS("IND_OPER").ToString.Trim)
            sSQL &= pipe(RS("IND_EMIT").ToString.Trim)
            sSQL &= pipe(RS("COD_PART").ToString.Trim)
            sSQL &= pipe(RS("COD_MOD").ToString.Trim)
            sSQL &= pipe(RS("COD_SIT").ToString.Trim)
            sSQL &= pipe(RS("SER").ToString.Trim)
            sSQL &= pipe(RS("NUM_DOC").ToString.Trim)
            sSQL &= pipe(RS("COD_INF").ToString.Trim)
            sSQL &= pipe(RS("TXT_COMPL").ToString.Trim)
        Else
            sSQL &= pipe(Registro("IND_OPER").ToString.Trim)
            sSQL &= pipe(Registro("IND_EMIT").ToString.Trim)
            sSQL &= pipe(Registro("COD_PART").ToString.Trim)
            sSQL &= pipe(Registro("COD_MOD").ToString.Trim)
            sSQL &= pipe(Registro("COD_SIT").ToString.Trim)
            sSQL &= pipe(Registro("SER").ToString.Trim)
            sSQL &= pipe(Registro("NUM_DOC").ToString.Trim)
            sSQL &= pipe(Registro("COD_INF").ToString.Trim)
            sSQL &= pipe(Registro("TXT_COMPL").ToString.Trim)
        End If
        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' Repeats the document key fields of C110 and ends with NUM_PROC and IND_PROC instead of
    ''' TXT_COMPL, all copied as trimmed text.
    ''' </summary>
    Public Function C111(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C111 - PROCESSOS REFERENCIADOS
        '*****************************************************
        Dim sSQL As String = "C111"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("IND_OPER").ToString.Trim)
            sSQL &= pipe(RS("IND_EMIT").ToString.Trim)
            sSQL &= pipe(RS("COD_PART").ToString.Trim)
            sSQL &= pipe(RS("COD_MOD").ToString.Trim)
            sSQL &= pipe(RS("COD_SIT").ToString.Trim)
            sSQL &= pipe(RS("SER").ToString.Trim)
            sSQL &= pipe(RS("NUM_DOC").ToString.Trim)
            sSQL &= pipe(RS("COD_INF").ToString.Trim)
            sSQL &= pipe(RS("NUM_PROC").ToString.Trim)
            sSQL &= pipe(RS("IND_PROC").ToString.Trim)

        Else
            sSQL &= pipe(Registro("IND_OPER").ToString.Trim)
            sSQL &= pipe(Registro("IND_EMIT").ToString.Trim)
            sSQL &= pipe(Registro("COD_PART").ToString.Trim)
            sSQL &= pipe(Registro("COD_MOD").ToString.Trim)
            sSQL &= pipe(Registro("COD_SIT").ToString.Trim)
            sSQL &= pipe(Registro("SER").ToString.Trim)
            sSQL &= pipe(Registro("NUM_DOC").ToString.Trim)
            sSQL &= pipe(Registro("COD_INF").ToString.Trim)
            sSQL &= pipe(Registro("NUM_PROC").ToString.Trim)
            sSQL &= pipe(Registro("IND_PROC").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' NUM_DOC_IMP and NUM_ACDRAW come first, ahead of the document key fields, then COD_DOC_IMP
    ''' and the PIS and COFINS import amounts; no value is transformed.
    ''' </summary>
    Public Function C120(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C120 - COMPLEMENTO DE DOCUMENTO - OPERAÇÕES DE IMPORTAÇÃO 
        '(CÓDIGO 01 EMITIDA PELAS CENTRAIS DE COMPRAS OU 
        'ANALOGAS E REGISTRO DE DOCUMENTOS DE IMPORTACAO (CÓDIGO 
        '13) 
        '*****************************************************
        Dim sSQL As String = "C120"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("NUM_DOC_IMP").ToString.Trim)
            sSQL &= pipe(RS("NUM_ACDRAW").ToString.Trim)
            sSQL &= pipe(RS("IND_OPER").ToString.Trim)
            sSQL &= pipe(RS("IND_EMIT").ToString.Trim)
            sSQL &= pipe(RS("COD_PART").ToString.Trim)
            sSQL &= pipe(RS("COD_MOD").ToString.Trim)
            sSQL &= pipe(RS("COD_SIT").ToString.Trim)
            sSQL &= pipe(RS("SER").ToString.Trim)
            sSQL &= pipe(RS("NUM_DOC").ToString.Trim)
            sSQL &= pipe(RS("COD_DOC_IMP").ToString.Trim)
            sSQL &= pipe(RS("PIS_IMP").ToString.Trim)
            sSQL &= pipe(RS("COFINS_IMP").ToString.Trim)
        Else
            sSQL &= pipe(Registro("NUM_DOC_IMP").ToString.Trim)
            sSQL &= pipe(Registro("NUM_ACDRAW").ToString.Trim)
            sSQL &= pipe(Registro("IND_OPER").ToString.Trim)
            sSQL &= pipe(Registro("IND_EMIT").ToString.Trim)
            sSQL &= pipe(Registro("COD_PART").ToString.Trim)
            sSQL &= pipe(Registro("COD_MOD").ToString.Trim)
            sSQL &= pipe(Registro("COD_SIT").ToString.Trim)
            sSQL &= pipe(Registro("SER").ToString.Trim)
            sSQL &= pipe(Registro("NUM_DOC").ToString.Trim)
            sSQL &= pipe(Registro("COD_DOC_IMP").ToString.Trim)
            sSQL &= pipe(Registro("PIS_IMP").ToString.Trim)
            sSQL &= pipe(Registro("COFINS_IMP").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function

    ''' <summary>
    ''' The item line with the most rules in this file: UNID is rewritten, COD_ENQ is always empty,
    ''' the quantity-based PIS and COFINS pairs depend on their quantity, and COD_CTA follows
    ''' LimparCOD_CTA.
    ''' </summary>
    Public Function C170(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C170 - ITENS DO DOCUMENTO (CÓDIGO 01), NOTA FISCAL 
        'AVULSA (CÓDIGO 1B), NOTA FISCAL DE PRODUTOR (CÓDIGO 04) E 
        'NOTA FISCAL ELETRÔNICA (CODIGO 55)
        '*****************************************************
        Dim sSQL As String = "C170"

        If RS IsNot Nothing Then
            sSQL &= pipe(RS("NUM_ITEM").ToString.Trim)
            sSQL &= pipe(RS("COD_ITEM").ToString.Trim)
            sSQL &= pipe(RS("DESCR_COMPL").ToString.Trim)
            sSQL &= pipe(RS("QTD").ToString.Trim)
            ' Only the cedilla letters in the unit are replaced, upper and lower case separately,
            ' e.g. "PÇ" becomes "PC"; other accented letters pass through unchanged.
            sSQL &= pipe(RS("UNID").ToString.Trim.Replace("Ç", "C").Replace("ç", "c"))
            sSQL &= pipe(RS("VL_ITEM").ToString.Trim)
            sSQL &= pipe(RS("VL_DESC").ToString.Trim)
            sSQL &= pipe(RS("IND_MOV").ToString.Trim)
            sSQL &= pipe(RS("CST_ICMS").ToString.Trim)
            sSQL &= pipe(RS("CFOP").ToString.Trim)
            sSQL &= pipe(RS("COD_NAT").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_ICMS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_ICMS").ToString.Trim)
            sSQL &= pipe(RS("VL_ICMS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_ICMS_ST").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_ST").ToString.Trim)
            sSQL &= pipe(RS("VL_ICMS_ST").ToString.Trim)
            sSQL &= pipe(RS("IND_APUR").ToString.Trim)
            sSQL &= pipe(RS("CST_IPI").ToString.Trim)
            sSQL &= pipe("") 'COD_ENQ - Não usado
            sSQL &= pipe(RS("VL_BC_IPI").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_IPI").ToString.Trim)
            sSQL &= pipe(RS("VL_IPI").ToString.Trim)
            sSQL &= pipe(RS("CST_PIS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_PIS").ToString.Trim)

            ' Val reads only a dot as decimal separator, so the comma is swapped first: "1,5"
            ' becomes "1.5" and gives 1.5, which writes the pair, while "0,000", an empty value or
            ' plain text gives 0. The pair is written as stored, with its original comma, not the
            ' swapped text.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(RS("QUANT_BC_PIS").ToString.Trim)
                sSQL &= pipe(RS("ALIQ_PIS_V").ToString.Trim)
            Else
                ' Two empty values keep the QUANT_BC_PIS and ALIQ_PIS_V positions so VL_PIS stays
                ' in its column.
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If
            sSQL &= pipe(RS("VL_PIS").ToString.Trim)
            sSQL &= pipe(RS("CST_COFINS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_COFINS").ToString.Trim)

            ' This COFINS quantity test is independent of the PIS one, so a line can carry one
            ' pair filled and the other empty.
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                sSQL &= pipe(RS("ALIQ_COFINS_V").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If

            sSQL &= pipe(RS("VL_COFINS").ToString.Trim)
            ' As in A170, the text "S" in LimparCOD_CTA blanks the account code, which is the last
            ' field of this register.
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(RS("COD_CTA").ToString.Trim)
            End If

        Else
            ' The row branch mirrors the reader branch field for field, including the cedilla
            ' replacement, the fixed empty COD_ENQ and both quantity tests.
            sSQL &= pipe(Registro("NUM_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("COD_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("DESCR_COMPL").ToString.Trim)
            sSQL &= pipe(Registro("QTD").ToString.Trim)
            sSQL &= pipe(Registro("UNID").ToString.Trim.Replace("Ç", "C").Replace("ç", "c"))
            sSQL &= pipe(Registro("VL_ITEM").ToString.Trim)
            sSQL &= pipe(Registro("VL_DESC").ToString.Trim)
            sSQL &= pipe(Registro("IND_MOV").ToString.Trim)
            sSQL &= pipe(Registro("CST_ICMS").ToString.Trim)
            sSQL &= pipe(Registro("CFOP").ToString.Trim)
            sSQL &= pipe(Registro("COD_NAT").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_ICMS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_ICMS").ToString.Trim)
            sSQL &= pipe(Registro("VL_ICMS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_ICMS_ST").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_ST").ToString.Trim)
            sSQL &= pipe(Registro("VL_ICMS_ST").ToString.Trim)
            sSQL &= pipe(Registro("IND_APUR").ToString.Trim)
            sSQL &= pipe(Registro("CST_IPI").ToString.Trim)
            sSQL &= pipe("") 'COD_ENQ - Não usado
            sSQL &= pipe(Registro("VL_BC_IPI").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_IPI").ToString.Trim)
            sSQL &= pipe(Registro("VL_IPI").ToString.Trim)
            sSQL &= pipe(Registro("CST_PIS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_PIS").ToString.Trim)

            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                sSQL &= pipe(Registro("ALIQ_PIS_V").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If
            sSQL &= pipe(Registro("VL_PIS").ToString.Trim)
            sSQL &= pipe(Registro("CST_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_COFINS").ToString.Trim)

            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                sSQL &= pipe(Registro("ALIQ_COFINS_V").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If

            sSQL &= pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(Registro("COD_CTA").ToString.Trim)
            End If

        End If
        Return sSQL & "|"

    End Function

    ''' <summary>
    ''' Follows the PIS and COFINS pattern of C170, but the per-quantity rates come from
    ''' ALIQ_PIS_QUANT and ALIQ_COFINS_QUANT, and INFO_COMPL follows the account code as the last
    ''' field.
    ''' </summary>
    Public Function C175(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        '*****************************************************
        'C175 - REGISTRO ANALÍTICO DAS SAÍDAS RECLAMAÇÕES 
        '(CÓDIGO 02)
        '*****************************************************
        Dim sSQL As String = "C175"
        If RS IsNot Nothing Then
            sSQL &= pipe(RS("CFOP").ToString.Trim)
            sSQL &= pipe(RS("VL_OPR").ToString.Trim)
            sSQL &= pipe(RS("VL_DESC").ToString.Trim)
            sSQL &= pipe(RS("CST_PIS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_PIS").ToString.Trim)

            ' The comma is swapped only for the Val test; e.g. "250,5" tests as 250.5 and writes
            ' the stored "250,5" with ALIQ_PIS_QUANT, while a zero or empty quantity writes two
            ' empty values.
            If Val(RS("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(RS("QUANT_BC_PIS").ToString.Trim)
                sSQL &= pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If

            sSQL &= pipe(RS("VL_PIS").ToString.Trim)
            sSQL &= pipe(RS("CST_COFINS").ToString.Trim)
            sSQL &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(RS("ALIQ_COFINS").ToString.Trim)

            ' Tested apart from the PIS quantity, so each pair is filled or left empty on its own.
            If Val(RS("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(RS("QUANT_BC_COFINS").ToString.Trim)
                sSQL &= pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If

            sSQL &= pipe(RS("VL_COFINS").ToString.Trim)
            ' With LimparCOD_CTA "S" the account code is empty, but INFO_COMPL is still written
            ' after it, so the field count does not change.
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(RS("COD_CTA").ToString.Trim)
            End If

            sSQL &= pipe(RS("INFO_COMPL").ToString.Trim)
        Else
            ' The row branch uses the same column names and quantity tests as the reader branch,
            ' so both sources give the same layout.
            sSQL &= pipe(Registro("CFOP").ToString.Trim)
            sSQL &= pipe(Registro("VL_OPR").ToString.Trim)
            sSQL &= pipe(Registro("VL_DESC").ToString.Trim)
            sSQL &= pipe(Registro("CST_PIS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_PIS").ToString.Trim)

            If Val(Registro("QUANT_BC_PIS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                sSQL &= pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If
            sSQL &= pipe(Registro("VL_PIS").ToString.Trim)
            sSQL &= pipe(Registro("CST_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            sSQL &= pipe(Registro("ALIQ_COFINS").ToString.Trim)

            If Val(Registro("QUANT_BC_COFINS").ToString.Trim.Replace(",", ".")) <> 0 Then
                sSQL &= pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
                sSQL &= pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
            Else
                sSQL &= pipe("")
                sSQL &= pipe("")
            End If

            sSQL &= pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                sSQL &= pipe("")
            Else
                sSQL &= pipe(Registro("COD_CTA").ToString.Trim)
            End If

            sSQL &= pipe(Registro("INFO_COMPL").ToString.Trim)
        End If

        Return sSQL & "|"
    End Function


#End Region

End Class
