' Builds one text line per record type, from F600 through M400, by starting with the record code,
' appending each column value through pipe in a fixed order, and closing with a single "|". Every
' method takes the same two sources: when the OleDbDataReader is not Nothing its current row is
' read, otherwise the DataRow is, and both branches emit the same fields in the same order. Values
' are trimmed text; the only transformations are the ddMMyyyy date pattern, blank slots chosen by
' zero or flag tests, and defaults in M210's reader branch. LimparCOD_CTA (read by M115, M225 and
' M400) and CODVER (read by M210) are class-level values read but never set in these methods. No
' method calls another, so the order in which lines reach the output is decided entirely by the
' caller.
Partial Public Class TORROREXAppGerarTXTFederalRegistros

    ''' <summary>
    ''' Emits ten fields after F600; both branches read the same ten column names, so a column
    ''' missing from the source makes the reader or DataRow indexer throw rather than yield a
    ''' shorter line.
    ''' </summary>
    Public Function F600(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "F600"
        ' The reader takes precedence, so a DataRow passed alongside a non-Nothing reader is
        ' ignored; the reader must already be positioned on a row by a prior Read, because its
        ' indexer returns values from the current row.
        If Not RS Is Nothing Then
            ' ToString on a database null yields an empty string, so a null column becomes an
            ' empty field after Trim instead of raising an error.
            S = S & pipe(RS("IND_NAT_RET").ToString.Trim)
            ' The ddMMyyyy pattern writes a two-digit day, a two-digit month and a four-digit year
            ' with no separators; for example, day 7 of month 9 becomes 0709 followed by the year.
            ' Unlike the other fields, this value is not trimmed.
            S = S & pipe(Format((RS("DT_RET")), "ddMMyyyy"))
            S = S & pipe(RS("VL_BC_RET").ToString.Trim)
            S = S & pipe(RS("VL_RET").ToString.Trim)
            S = S & pipe(RS("COD_REC").ToString.Trim)
            S = S & pipe(RS("IND_NAT_REC").ToString.Trim)
            S = S & pipe(RS("CNPJ").ToString.Trim)
            S = S & pipe(RS("VL_RET_PIS").ToString.Trim)
            S = S & pipe(RS("VL_RET_COFINS").ToString.Trim)
            S = S & pipe(RS("IND_DEC").ToString.Trim)
        Else
            ' This branch runs only when no reader is given, so a Nothing DataRow at this point
            ' fails on the first indexer call.
            S = S & pipe(Registro("IND_NAT_RET").ToString.Trim)
            S = S & pipe(Format((Registro("DT_RET")), "ddMMyyyy"))
            S = S & pipe(Registro("VL_BC_RET").ToString.Trim)
            S = S & pipe(Registro("VL_RET").ToString.Trim)
            S = S & pipe(Registro("COD_REC").ToString.Trim)
            S = S & pipe(Registro("IND_NAT_REC").ToString.Trim)
            S = S & pipe(Registro("CNPJ").ToString.Trim)
            S = S & pipe(Registro("VL_RET_PIS").ToString.Trim)
            S = S & pipe(Registro("VL_RET_COFINS").ToString.Trim)
            S = S & pipe(Registro("IND_DEC").ToString.Trim)
        End If
        ' The closing "|" is appended once after the last field; between fields the line holds
        ' exactly what pipe returns for each value.
        Return S & "|"
    End Function

    ''' <summary>
    ''' Seven fields after F700, all copied as trimmed text with no conditions or formatting, so
    ''' amounts appear in whatever textual form the source column holds.
    ''' </summary>
    Public Function F700(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "F700"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_ORI_DED").ToString.Trim)
            S = S & pipe(RS("IND_NAT_DED").ToString.Trim)
            S = S & pipe(RS("VL_DED_PIS").ToString.Trim)
            S = S & pipe(RS("VL_DED_COFINS").ToString.Trim)
            S = S & pipe(RS("VL_BC_OPER").ToString.Trim)
            S = S & pipe(RS("CNPJ").ToString.Trim)
            S = S & pipe(RS("INF_COMP").ToString.Trim)
        Else
            S = S & pipe(Registro("IND_ORI_DED").ToString.Trim)
            S = S & pipe(Registro("IND_NAT_DED").ToString.Trim)
            S = S & pipe(Registro("VL_DED_PIS").ToString.Trim)
            S = S & pipe(Registro("VL_DED_COFINS").ToString.Trim)
            S = S & pipe(Registro("VL_BC_OPER").ToString.Trim)
            S = S & pipe(Registro("CNPJ").ToString.Trim)
            S = S & pipe(Registro("INF_COMP").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Eight fields after F800; DT_EVEN is the only one run through the date pattern, and the rest
    ''' are trimmed text.
    ''' </summary>
    Public Function F800(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "F800"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_NAT_EVEN").ToString.Trim)
            S = S & pipe(Format((RS("DT_EVEN")), "ddMMyyyy"))
            S = S & pipe(RS("CNPJ_SUCED").ToString.Trim)
            S = S & pipe(RS("PA_CONT_CRED").ToString.Trim)
            S = S & pipe(RS("COD_CRED").ToString.Trim)
            S = S & pipe(RS("VL_CRED_PIS").ToString.Trim)
            S = S & pipe(RS("VL_CRED_COFINS").ToString.Trim)
            S = S & pipe(RS("PER_CRED_CIS").ToString.Trim)
        Else
            S = S & pipe(Registro("IND_NAT_EVEN").ToString.Trim)
            S = S & pipe(Format((Registro("DT_EVEN")), "ddMMyyyy"))
            S = S & pipe(Registro("CNPJ_SUCED").ToString.Trim)
            S = S & pipe(Registro("PA_CONT_CRED").ToString.Trim)
            S = S & pipe(Registro("COD_CRED").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_PIS").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_COFINS").ToString.Trim)
            S = S & pipe(Registro("PER_CRED_CIS").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Writes the single QTD_LIN_F value as read; nothing here counts lines, so the number comes
    ''' entirely from the source row.
    ''' </summary>
    Public Function F990(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "F990"
        If Not RS Is Nothing Then
            S = S & pipe(RS("QTD_LIN_F").ToString.Trim)
        Else
            S = S & pipe(Registro("QTD_LIN_F").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Writes only IND_MOV after M001, unchanged apart from trimming.
    ''' </summary>
    Public Function M001(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M001"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_MOV").ToString.Trim)
        Else
            S = S & pipe(Registro("IND_MOV").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' The credit line has two shapes. The four base fields are blanked when the credit
    ''' originates per IND_CRED_ORI = "1", and the quantity rate is blanked when it is zero.
    ''' </summary>
    Public Function M100(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        ' Field order is COD_CRED, IND_CRED_ORI, four base slots, then eight credit values; the
        ' IND_CRED_ORI test changes only what the four base slots contain, never how many there
        ' are, so the later fields keep their positions.
        Dim S As String = "M100"
        If Not RS Is Nothing Then
            S = S & pipe(RS("COD_CRED").ToString.Trim)
            S = S & pipe(RS("IND_CRED_ORI").ToString.Trim)
            ' The test compares trimmed text, so " 1 " matches, but "01" does not and takes the
            ' Else path.
            If RS("IND_CRED_ORI").ToString.Trim = "1" Then
                ' These four empty slots stand in for VL_BC_PIS, ALIQ_PIS, QUANT_BC_PIS and
                ' ALIQ_PIS_QUANT, none of which is read on this path.
                S = S & pipe("")
                S = S & pipe("")
                S = S & pipe("")
                S = S & pipe("")
            Else
                S = S & pipe(RS("VL_BC_PIS").ToString.Trim)
                S = S & pipe(RS("ALIQ_PIS").ToString.Trim)
                S = S & pipe(RS("QUANT_BC_PIS").ToString.Trim)
                ' Val reads only a dot as the decimal point, hence the comma swap. For example,
                ' "0,8000" becomes "0.8000" and gives 0.8, so the rate is written, while "0,0000"
                ' or an empty cell gives 0 and leaves the slot empty. When the rate is written,
                ' the original comma text is used, not the converted number.
                If Val(RS("ALIQ_PIS_QUANT").ToString.Trim.Replace(",", ".")) <> 0 Then
                    S = S & pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
                Else
                    S = S & pipe("")
                End If
            End If
            S = S & pipe(RS("VL_CRED").ToString.Trim)
            S = S & pipe(RS("VL_AJUS_ACRES").ToString.Trim)
            S = S & pipe(RS("VL_AJUS_REDUC").ToString.Trim)
            S = S & pipe(RS("VL_CRED_DIF").ToString.Trim)
            S = S & pipe(RS("VL_CRED_DISP").ToString.Trim)
            S = S & pipe(RS("IND_DESC_CRED").ToString.Trim)
            S = S & pipe(RS("VL_CRED_DESC").ToString.Trim)
            S = S & pipe(RS("SLD_CRED").ToString.Trim)
        Else
            S = S & pipe(Registro("COD_CRED").ToString.Trim)
            S = S & pipe(Registro("IND_CRED_ORI").ToString.Trim)
            If Registro("IND_CRED_ORI").ToString.Trim = "1" Then
                S = S & pipe("")
                S = S & pipe("")
                S = S & pipe("")
                S = S & pipe("")
            Else
                S = S & pipe(Registro("VL_BC_PIS").ToString.Trim)
                S = S & pipe(Registro("ALIQ_PIS").ToString.Trim)
                S = S & pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                If Val(Registro("ALIQ_PIS_QUANT").ToString.Trim.Replace(",", ".")) <> 0 Then
                    S = S & pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
                Else
                    S = S & pipe("")
                End If
            End If
            S = S & pipe(Registro("VL_CRED").ToString.Trim)
            S = S & pipe(Registro("VL_AJUS_ACRES").ToString.Trim)
            S = S & pipe(Registro("VL_AJUS_REDUC").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_DIF").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_DISP").ToString.Trim)
            S = S & pipe(Registro("IND_DESC_CRED").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_DESC").ToString.Trim)
            S = S & pipe(Registro("SLD_CRED").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' After NAT_BC_CRED and CST_PIS, the four base values are copied as stored; only the two
    ''' quantity fields depend on a test.
    ''' </summary>
    Public Function M105(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M105"
        If Not RS Is Nothing Then
            S = S & pipe(RS("NAT_BC_CRED").ToString.Trim)
            S = S & pipe(RS("CST_PIS").ToString.Trim)
            S = S & pipe(RS("VL_BC_PIS_TOT").ToString.Trim)
            S = S & pipe(RS("VL_BC_PIS_CUM").ToString.Trim)
            S = S & pipe(RS("VL_BC_PIS_NC").ToString.Trim)
            S = S & pipe(RS("VL_BC_PIS").ToString.Trim)
            ' Only the total quantity is tested: "0,000" parses to 0 and blanks both
            ' QUANT_BC_PIS_TOT and QUANT_BC_PIS, even when QUANT_BC_PIS itself is non-zero, while
            ' "12,5" parses to 12.5 and both are written as stored.
            If Val(RS("QUANT_BC_PIS_TOT").ToString.Trim.Replace(",", ".")) <> 0 Then
                S = S & pipe(RS("QUANT_BC_PIS_TOT").ToString.Trim)
                S = S & pipe(RS("QUANT_BC_PIS").ToString.Trim)
            Else
                ' Two empty slots keep DESC_CRED at the same position it has when the quantities
                ' are written.
                S = S & pipe("")
                S = S & pipe("")
            End If
            S = S & pipe(RS("DESC_CRED").ToString.Trim)
        Else
            S = S & pipe(Registro("NAT_BC_CRED").ToString.Trim)
            S = S & pipe(Registro("CST_PIS").ToString.Trim)
            S = S & pipe(Registro("VL_BC_PIS_TOT").ToString.Trim)
            S = S & pipe(Registro("VL_BC_PIS_CUM").ToString.Trim)
            S = S & pipe(Registro("VL_BC_PIS_NC").ToString.Trim)
            S = S & pipe(Registro("VL_BC_PIS").ToString.Trim)
            If Val(Registro("QUANT_BC_PIS_TOT").ToString.Trim.Replace(",", ".")) <> 0 Then
                S = S & pipe(Registro("QUANT_BC_PIS_TOT").ToString.Trim)
                S = S & pipe(Registro("QUANT_BC_PIS").ToString.Trim)
            Else
                S = S & pipe("")
                S = S & pipe("")
            End If
            S = S & pipe(Registro("DESC_CRED").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Six adjustment fields; DT_REF goes through ddMMyyyy and the other five are trimmed text.
    ''' M220 writes these same columns in the same order under its own code.
    ''' </summary>
    Public Function M110(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M110"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_AJ").ToString.Trim)
            S = S & pipe(RS("VL_AJ").ToString.Trim)
            S = S & pipe(RS("COD_AJ").ToString.Trim)
            S = S & pipe(RS("NUM_DOC").ToString.Trim)
            S = S & pipe(RS("DESCR_AJ").ToString.Trim)
            S = S & pipe(Format((RS("DT_REF")), "ddMMyyyy"))
        Else
            S = S & pipe(Registro("IND_AJ").ToString.Trim)
            S = S & pipe(Registro("VL_AJ").ToString.Trim)
            S = S & pipe(Registro("COD_AJ").ToString.Trim)
            S = S & pipe(Registro("NUM_DOC").ToString.Trim)
            S = S & pipe(Registro("DESCR_AJ").ToString.Trim)
            S = S & pipe(Format((Registro("DT_REF")), "ddMMyyyy"))
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Same column layout as M225 apart from the record code, including the account-code rule
    ''' below.
    ''' </summary>
    Public Function M115(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M115"
        If Not RS Is Nothing Then
            S = S & pipe(RS("DET_VALOR_AJ").ToString.Trim)
            S = S & pipe(RS("CST_PIS").ToString.Trim)
            S = S & pipe(RS("DET_BC_CRED").ToString.Trim)
            S = S & pipe(RS("DET_ALIQ").ToString.Trim)
            S = S & pipe(Format((RS("DT_OPER_AJ")), "ddMMyyyy"))
            S = S & pipe(RS("DESC_AJ").ToString.Trim)
            ' Only the exact text "S" in LimparCOD_CTA empties the account code; any other value,
            ' including an empty one, writes COD_CTA. The empty slot still counts as a field, so
            ' INFO_COMPL stays last.
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(RS("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(RS("INFO_COMPL").ToString.Trim)
        Else
            S = S & pipe(Registro("DET_VALOR_AJ").ToString.Trim)
            S = S & pipe(Registro("CST_PIS").ToString.Trim)
            S = S & pipe(Registro("DET_BC_CRED").ToString.Trim)
            S = S & pipe(Registro("DET_ALIQ").ToString.Trim)
            S = S & pipe(Format((Registro("DT_OPER_AJ")), "ddMMyyyy"))
            S = S & pipe(Registro("DESC_AJ").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(Registro("INFO_COMPL").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Twelve values copied in a fixed order with no checks; none is computed from other fields
    ''' here, so each is the stored column value.
    ''' </summary>
    Public Function M200(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M200"
        If Not RS Is Nothing Then
            S = S & pipe(RS("VL_TOT_CONT_NC_PER").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CRED_DESC").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CRED_DESC_ANT").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CONT_NC_DEV").ToString.Trim)
            S = S & pipe(RS("VL_RET_NC").ToString.Trim)
            S = S & pipe(RS("VL_OUT_DED_NC").ToString.Trim)
            S = S & pipe(RS("VL_CONT_NC_REC").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CONT_CUM_PER").ToString.Trim)
            S = S & pipe(RS("VL_RET_CUM").ToString.Trim)
            S = S & pipe(RS("VL_OUT_DED_CUM").ToString.Trim)
            S = S & pipe(RS("VL_CONT_CUM_REC").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CONT_REC").ToString.Trim)
        Else
            S = S & pipe(Registro("VL_TOT_CONT_NC_PER").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CRED_DESC").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CRED_DESC_ANT").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CONT_NC_DEV").ToString.Trim)
            S = S & pipe(Registro("VL_RET_NC").ToString.Trim)
            S = S & pipe(Registro("VL_OUT_DED_NC").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_NC_REC").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CONT_CUM_PER").ToString.Trim)
            S = S & pipe(Registro("VL_RET_CUM").ToString.Trim)
            S = S & pipe(Registro("VL_OUT_DED_CUM").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_CUM_REC").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CONT_REC").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Three fields, NUM_CAMPO, COD_REC and VL_DEBITO, each trimmed text.
    ''' </summary>
    Public Function M205(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M205"
        If Not RS Is Nothing Then
            S = S & pipe(RS("NUM_CAMPO").ToString.Trim)
            S = S & pipe(RS("COD_REC").ToString.Trim)
            S = S & pipe(RS("VL_DEBITO").ToString.Trim)
        Else
            S = S & pipe(Registro("NUM_CAMPO").ToString.Trim)
            S = S & pipe(Registro("COD_REC").ToString.Trim)
            S = S & pipe(Registro("VL_DEBITO").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' The field count depends on CODVER: at "005" or above, three base-adjustment fields follow
    ''' VL_BC_CONT; below it they are left out, so the line has three fewer fields.
    ''' </summary>
    Public Function M210(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M210"
        If Not RS Is Nothing Then
            S = S & pipe(RS("COD_CONT").ToString.Trim)
            S = S & pipe(RS("VL_REC_BRT").ToString.Trim)
            S = S & pipe(RS("VL_BC_CONT").ToString.Trim)
            ' CODVER is compared as text, character by character, so "005", "006" and "010"
            ' include the fields and "004" does not. A value such as "5" also passes, because '5'
            ' sorts after '0'.
            If CODVER >= "005" Then
                ' In the reader branch, an empty adjustment becomes the literal "0,00", so the
                ' slot always holds a value; a database null lands here too, since its text is
                ' empty.
                If RS("VL_AJUS_ACRES_BC_PIS").ToString.Trim.Length = 0 Then
                    S = S & pipe("0,00")
                Else
                    S = S & pipe(RS("VL_AJUS_ACRES_BC_PIS").ToString.Trim)
                End If
                If RS("VL_AJUS_REDUC_BC_PIS").ToString.Trim.Length = 0 Then
                    S = S & pipe("0,00")
                Else
                    S = S & pipe(RS("VL_AJUS_REDUC_BC_PIS").ToString.Trim)
                End If
                ' An empty adjusted base falls back to VL_BC_CONT. For example, VL_BC_CONT
                ' "1000,00" with a blank VL_BC_CONT_AJUS writes 1000,00 in both slots.
                If RS("VL_BC_CONT_AJUS").ToString.Trim.Length = 0 Then
                    S = S & pipe(RS("VL_BC_CONT").ToString.Trim)
                Else
                    S = S & pipe(RS("VL_BC_CONT_AJUS").ToString.Trim)
                End If
            End If
            S = S & pipe(RS("ALIQ_PIS").ToString.Trim)
            ' The quantity and its rate are written only when QUANT_BC_PIS parses to non-zero
            ' after the comma swap; ALIQ_PIS_QUANT follows that test and is not tested itself.
            If Val(RS(("QUANT_BC_PIS")).ToString.Trim.Replace(",", ".")) <> 0 Then
                S = S & pipe(RS("QUANT_BC_PIS").ToString.Trim)
                S = S & pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                S = S & pipe("")
                S = S & pipe("")
            End If
            S = S & pipe(RS("VL_CONT_APUR").ToString.Trim)
            S = S & pipe(RS("VL_AJUS_ACRES").ToString.Trim)
            S = S & pipe(RS("VL_AJUS_REDUC").ToString.Trim)
            S = S & pipe(RS("VL_CONT_DIFER").ToString.Trim)
            S = S & pipe(RS("VL_CONT_DIFER_ANT").ToString.Trim)
            S = S & pipe(RS("VL_CONT_PER").ToString.Trim)
        Else
            S = S & pipe(Registro("COD_CONT").ToString.Trim)
            S = S & pipe(Registro("VL_REC_BRT").ToString.Trim)
            S = S & pipe(Registro("VL_BC_CONT").ToString.Trim)
            ' The DataRow branch uses the same CODVER gate but writes the three adjustment columns
            ' as stored, without the "0,00" default or the VL_BC_CONT fallback applied in the
            ' reader branch.
            If CODVER >= "005" Then
                S = S & pipe(Registro("VL_AJUS_ACRES_BC_PIS").ToString.Trim)
                S = S & pipe(Registro("VL_AJUS_REDUC_BC_PIS").ToString.Trim)
                S = S & pipe(Registro("VL_BC_CONT_AJUS").ToString.Trim)
            End If
            S = S & pipe(Registro("ALIQ_PIS").ToString.Trim)
            If Val(Registro(("QUANT_BC_PIS")).ToString.Trim.Replace(",", ".")) <> 0 Then
                S = S & pipe(Registro("QUANT_BC_PIS").ToString.Trim)
                S = S & pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
            Else
                S = S & pipe("")
                S = S & pipe("")
            End If
            S = S & pipe(Registro("VL_CONT_APUR").ToString.Trim)
            S = S & pipe(Registro("VL_AJUS_ACRES").ToString.Trim)
            S = S & pipe(Registro("VL_AJUS_REDUC").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_DIFER").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_DIFER_ANT").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_PER").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Five fields after M211, all copied as trimmed text with no conditions.
    ''' </summary>
    Public Function M211(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M211"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_TIP_COOP").ToString.Trim)
            S = S & pipe(RS("VL_BC_CONT_ANT_EXC_COOP").ToString.Trim)
            S = S & pipe(RS("VL_EXC_COOP_GER").ToString.Trim)
            S = S & pipe(RS("VL_EXC_ESP_COOP").ToString.Trim)
            S = S & pipe(RS("VL_BC_CONT").ToString.Trim)
        Else
            S = S & pipe(Registro("IND_TIP_COOP").ToString.Trim)
            S = S & pipe(Registro("VL_BC_CONT_ANT_EXC_COOP").ToString.Trim)
            S = S & pipe(Registro("VL_EXC_COOP_GER").ToString.Trim)
            S = S & pipe(Registro("VL_EXC_ESP_COOP").ToString.Trim)
            S = S & pipe(Registro("VL_BC_CONT").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Nine fields; COD_CTA is always written here, without the LimparCOD_CTA rule used by M115,
    ''' M225 and M400, and the CaixaEntrada column sits between COD_CTA and INFO_COMPL.
    ''' </summary>
    Public Function M215(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M215"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_AJ_BC").ToString.Trim)
            S = S & pipe(RS("VL_AJ_BC").ToString.Trim)
            S = S & pipe(RS("COD_AJ_BC").ToString.Trim)
            S = S & pipe(RS("NUM_DOC").ToString.Trim)
            S = S & pipe(RS("DESCR_AJ_BC").ToString.Trim)
            ' DT_REF is the only formatted field, using the same ddMMyyyy pattern as the other
            ' records.
            S = S & pipe(Format((RS("DT_REF")), "ddMMyyyy"))
            S = S & pipe(RS("COD_CTA").ToString.Trim)
            S = S & pipe(RS("CaixaEntrada").ToString.Trim)
            S = S & pipe(RS("INFO_COMPL").ToString.Trim)
        Else
            S = S & pipe(Registro("IND_AJ_BC").ToString.Trim)
            S = S & pipe(Registro("VL_AJ_BC").ToString.Trim)
            S = S & pipe(Registro("COD_AJ_BC").ToString.Trim)
            S = S & pipe(Registro("NUM_DOC").ToString.Trim)
            S = S & pipe(Registro("DESCR_AJ_BC").ToString.Trim)
            S = S & pipe(Format((Registro("DT_REF")), "ddMMyyyy"))
            S = S & pipe(Registro("COD_CTA").ToString.Trim)
            S = S & pipe(Registro("CaixaEntrada").ToString.Trim)
            S = S & pipe(Registro("INFO_COMPL").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Same six columns and order as M110; only the leading code differs.
    ''' </summary>
    Public Function M220(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M220"
        If Not RS Is Nothing Then
            S = S & pipe(RS("IND_AJ").ToString.Trim)
            S = S & pipe(RS("VL_AJ").ToString.Trim)
            S = S & pipe(RS("COD_AJ").ToString.Trim)
            S = S & pipe(RS("NUM_DOC").ToString.Trim)
            S = S & pipe(RS("DESCR_AJ").ToString.Trim)
            S = S & pipe(Format((RS("DT_REF")), "ddMMyyyy"))
        Else
            S = S & pipe(Registro("IND_AJ").ToString.Trim)
            S = S & pipe(Registro("VL_AJ").ToString.Trim)
            S = S & pipe(Registro("COD_AJ").ToString.Trim)
            S = S & pipe(Registro("NUM_DOC").ToString.Trim)
            S = S & pipe(Registro("DESCR_AJ").ToString.Trim)
            S = S & pipe(Format((Registro("DT_REF")), "ddMMyyyy"))
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Mirrors M115 field for field, so a change to one layout usually needs the same change in the
    ''' other.
    ''' </summary>
    Public Function M225(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M225"
        If Not RS Is Nothing Then
            S = S & pipe(RS("DET_VALOR_AJ").ToString.Trim)
            S = S & pipe(RS("CST_PIS").ToString.Trim)
            S = S & pipe(RS("DET_BC_CRED").ToString.Trim)
            S = S & pipe(RS("DET_ALIQ").ToString.Trim)
            S = S & pipe(Format((RS("DT_OPER_AJ")), "ddMMyyyy"))
            S = S & pipe(RS("DESC_AJ").ToString.Trim)
            ' As in M115, the account-code slot is emptied only when LimparCOD_CTA is exactly "S",
            ' and the slot is kept so INFO_COMPL stays last.
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(RS("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(RS("INFO_COMPL").ToString.Trim)
        Else
            S = S & pipe(Registro("DET_VALOR_AJ").ToString.Trim)
            S = S & pipe(Registro("CST_PIS").ToString.Trim)
            S = S & pipe(Registro("DET_BC_CRED").ToString.Trim)
            S = S & pipe(Registro("DET_ALIQ").ToString.Trim)
            S = S & pipe(Format((Registro("DT_OPER_AJ")), "ddMMyyyy"))
            S = S & pipe(Registro("DESC_AJ").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(Registro("INFO_COMPL").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Six fields, starting with CNPJ and ending with COD_CRED, copied as trimmed text.
    ''' </summary>
    Public Function M230(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M230"
        If Not RS Is Nothing Then
            S = S & pipe(RS("CNPJ").ToString.Trim)
            S = S & pipe(RS("VL_VEND").ToString.Trim)
            S = S & pipe(RS("VL_NAO_RECEB").ToString.Trim)
            S = S & pipe(RS("VL_CONT_DIF").ToString.Trim)
            S = S & pipe(RS("VL_CRED_DIF").ToString.Trim)
            S = S & pipe(RS("COD_CRED").ToString.Trim)
        Else
            S = S & pipe(Registro("CNPJ").ToString.Trim)
            S = S & pipe(Registro("VL_VEND").ToString.Trim)
            S = S & pipe(Registro("VL_NAO_RECEB").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_DIF").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_DIF").ToString.Trim)
            S = S & pipe(Registro("COD_CRED").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Seven fields; DT_RECEB goes through ddMMyyyy, while PER_APUR is copied as stored text with
    ''' no date formatting.
    ''' </summary>
    Public Function M300(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M300"
        If Not RS Is Nothing Then
            S = S & pipe(RS("COD_CONT").ToString.Trim)
            S = S & pipe(RS("VL_CONT_APUR_DIFER").ToString.Trim)
            S = S & pipe(RS("NAT_CRED_DESC").ToString.Trim)
            S = S & pipe(RS("VL_CRED_DESC_DIFER").ToString.Trim)
            S = S & pipe(RS("VL_CONT_DIFER_ANT").ToString.Trim)
            S = S & pipe(RS("PER_APUR").ToString.Trim)
            S = S & pipe(Format((RS("DT_RECEB")), "ddMMyyyy"))
        Else
            S = S & pipe(Registro("COD_CONT").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_APUR_DIFER").ToString.Trim)
            S = S & pipe(Registro("NAT_CRED_DESC").ToString.Trim)
            S = S & pipe(Registro("VL_CRED_DESC_DIFER").ToString.Trim)
            S = S & pipe(Registro("VL_CONT_DIFER_ANT").ToString.Trim)
            S = S & pipe(Registro("PER_APUR").ToString.Trim)
            S = S & pipe(Format((Registro("DT_RECEB")), "ddMMyyyy"))
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Five fields copied as trimmed text; VL_TOT_CONT_FOL is taken from the source, not computed
    ''' from VL_TOT_BC and ALIQ_PIS_FOL.
    ''' </summary>
    Public Function M350(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M350"
        If Not RS Is Nothing Then
            S = S & pipe(RS("VL_TOT_FOL").ToString.Trim)
            S = S & pipe(RS("VL_EXC_BC").ToString.Trim)
            S = S & pipe(RS("VL_TOT_BC").ToString.Trim)
            S = S & pipe(RS("ALIQ_PIS_FOL").ToString.Trim)
            S = S & pipe(RS("VL_TOT_CONT_FOL").ToString.Trim)
        Else
            S = S & pipe(Registro("VL_TOT_FOL").ToString.Trim)
            S = S & pipe(Registro("VL_EXC_BC").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_BC").ToString.Trim)
            S = S & pipe(Registro("ALIQ_PIS_FOL").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_CONT_FOL").ToString.Trim)
        End If
        Return S & "|"
    End Function

    ''' <summary>
    ''' Four fields; the account-code slot follows the LimparCOD_CTA rule, so an "S" setting yields
    ''' an empty field between VL_TOT_REC and DESC_COMPL.
    ''' </summary>
    Public Function M400(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim S As String = "M400"
        If Not RS Is Nothing Then
            S = S & pipe(RS("CST_PIS").ToString.Trim)
            S = S & pipe(RS("VL_TOT_REC").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(RS("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(RS("DESC_COMPL").ToString.Trim)
        Else
            S = S & pipe(Registro("CST_PIS").ToString.Trim)
            S = S & pipe(Registro("VL_TOT_REC").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                S = S & pipe("")
            Else
                S = S & pipe(Registro("COD_CTA").ToString.Trim)
            End If
            S = S & pipe(Registro("DESC_COMPL").ToString.Trim)
        End If
        Return S & "|"
    End Function

End Class
