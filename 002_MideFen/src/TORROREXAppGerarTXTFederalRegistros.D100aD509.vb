' Builds one pipe-delimited text line per call for the D-block record types, and each method
' returns a string that starts with its own record tag and ends with a closing "|". Every method
' takes a DataRow and an OleDbDataReader. It reads from the reader when that is not Nothing and
' from the row otherwise, so the caller picks the source per call, and both branches of a method
' must list the same columns in the same order. Each value is looked up by column name, trimmed
' and passed through pipe in the record's fixed field order, with COD_SIT padded to two digits and
' dates written as ddMMyyyy. The shared LimparCOD_CTA setting blanks the COD_CTA account field
' when it equals "S", in every record here that carries that field.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb


Partial Public Class TORROREXAppGerarTXTFederalRegistros

  ''' <summary>
  ''' Builds a D101 line from the PIS columns: IND_NAT_FRT, VL_ITEM, CST_PIS, NAT_BC_CRED, base,
  ''' rate, PIS value and account code. D105 has the same shape with COFINS columns in the CST,
  ''' base, rate and value positions, so a change to one layout usually needs the same change in the
  ''' other.
  ''' </summary>
  Public Function D101( _
         ByRef Registro As DataRow, _
         ByRef RS As OleDb.OleDbDataReader _
         ) As String
    Dim Regs As String = "D101"

    ' The reader is used whenever it is set, and the DataRow is read only when RS is Nothing. If
    ' both are Nothing, the first Registro lookup throws NullReferenceException. On the reader
    ' path the caller must already have moved to a row, because the indexer reads the current
    ' record.
    If RS IsNot Nothing Then
      ' A DBNull column becomes an empty string through ToString, so a null value is written as an
      ' empty field rather than failing. Trim removes surrounding spaces before the value reaches
      ' pipe.
      Regs += pipe(RS("IND_NAT_FRT").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("CST_PIS").ToString.Trim)
      Regs += pipe(RS("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(RS("VL_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS").ToString.Trim)
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      ' Any value of LimparCOD_CTA other than "S" keeps the stored account code. The same check is
      ' repeated in each branch and in each method that writes COD_CTA, so changing the rule means
      ' changing every copy.
      If (LimparCOD_CTA = "S") Then
        ' The empty value still takes the field's slot, so the line keeps the same number of
        ' fields whether or not the account is blanked.
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If

    Else
      ' The DataRow branch repeats the reader branch field for field. A column added, removed or
      ' moved in one branch must be mirrored in the other, or the two sources give different
      ' layouts.
      Regs += pipe(Registro("IND_NAT_FRT").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("CST_PIS").ToString.Trim)
      Regs += pipe(Registro("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(Registro("VL_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If

    End If

    ' The trailing "|" is added once, after the last field and outside pipe, and it closes the
    ' line.
    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D105 line, the COFINS twin of D101: IND_NAT_FRT, VL_ITEM, CST_COFINS, NAT_BC_CRED,
  ''' COFINS base, rate and value, then the account code, which can be blanked.
  ''' </summary>
  Public Function D105( _
          ByRef Registro As DataRow, _
          ByRef RS As OleDb.OleDbDataReader _
          ) As String
    Dim Regs As String = "D105"

    If RS IsNot Nothing Then
      Regs += pipe(RS("IND_NAT_FRT").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("CST_COFINS").ToString.Trim)
      Regs += pipe(RS("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(RS("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If

    Else
      Regs += pipe(Registro("IND_NAT_FRT").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("CST_COFINS").ToString.Trim)
      Regs += pipe(Registro("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(Registro("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If
    End If

    Return Regs + "|"
  End Function ' D105

  ''' <summary>
  ''' Builds the D100 document line, the widest record in this class. It holds operation and issuer
  ''' indicators, participant, model, situation, series, subseries, number, keys, two dates, CT-e
  ''' type, values, an information code and the account code. It is the only method here that
  ''' handles both a padded situation code and an optional date in each branch alongside COD_CTA.
  ''' </summary>
  Public Function D100( _
         ByRef Registro As DataRow, _
         ByRef RS As OleDb.OleDbDataReader _
         ) As String
    Dim Regs As String = "D100"

    If RS IsNot Nothing Then
      Regs += pipe(RS("IND_OPER").ToString.Trim)
      Regs += pipe(RS("IND_EMIT").ToString.Trim)
      Regs += pipe(RS("COD_PART").ToString.Trim)
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      ' Val reads the leading number of the trimmed text and Format pads it to two digits. For
      ' example, "8" gives "08", "08" stays "08", and an empty or non-numeric value becomes 0,
      ' written "00". A fractional value such as "7.6" is rounded by the "00" pattern to "08".
      Regs += pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(RS("SER").ToString.Trim)
      Regs += pipe(RS("SUB").ToString.Trim)
      Regs += pipe(RS("NUM_DOC").ToString.Trim)
      Regs += pipe(RS("CHV_CTE").ToString.Trim)
      ' DT_DOC goes straight to Format with the ddMMyyyy pattern, giving eight digits with no
      ' separators: two for the day, two for the month, four for the year.
      Regs += pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
      ' When DT_A_P is empty or DBNull, its trimmed text is written, which is an empty field. Only
      ' a non-blank value reaches Format, so a missing date never goes through the date pattern.
      If (RS("DT_A_P").ToString.Trim.Length = 0) Then
        Regs += pipe(RS("DT_A_P").ToString.Trim)
      Else
        Regs += pipe(Format(RS("DT_A_P"), "ddMMyyyy"))
      End If
      Regs += pipe(RS("TP_CT_e").ToString.Trim)
      Regs += pipe(RS("CHV_CTE_REF").ToString.Trim)
      ' Money and quantity columns are written with plain ToString, not a fixed numeric format.
      ' The decimal separator and the number of decimal places therefore come from the stored
      ' value and the current culture.
      Regs += pipe(RS("VL_DOC").ToString.Trim)
      Regs += pipe(RS("VL_DESC").ToString.Trim)
      Regs += pipe(RS("IND_FRT").ToString.Trim)
      Regs += pipe(RS("VL_SERV").ToString.Trim)
      Regs += pipe(RS("VL_BC_ICMS").ToString.Trim)
      Regs += pipe(RS("VL_ICMS").ToString.Trim)
      Regs += pipe(RS("VL_NT").ToString.Trim)
      Regs += pipe(RS("COD_INF").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If

    Else
      ' Same field order as the reader branch above, read from the DataRow, where DBNull also
      ' turns into an empty string through ToString.
      Regs += pipe(Registro("IND_OPER").ToString.Trim)
      Regs += pipe(Registro("IND_EMIT").ToString.Trim)
      Regs += pipe(Registro("COD_PART").ToString.Trim)
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      ' Same padding as the reader branch: Val then Format "00", so a blank situation in the row
      ' is written as "00".
      Regs += pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(Registro("SER").ToString.Trim)
      Regs += pipe(Registro("SUB").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC").ToString.Trim)
      Regs += pipe(Registro("CHV_CTE").ToString.Trim)
      Regs += pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
      ' The same blank test as the reader branch, so an empty date in the DataRow is written as an
      ' empty field and is not formatted.
      If (Registro("DT_A_P").ToString.Trim.Length = 0) Then
        Regs += pipe(Registro("DT_A_P").ToString.Trim)
      Else
        Regs += pipe(Format(Registro("DT_A_P"), "ddMMyyyy"))
      End If
      Regs += pipe(Registro("TP_CT_e").ToString.Trim)
      Regs += pipe(Registro("CHV_CTE_REF").ToString.Trim)
      Regs += pipe(Registro("VL_DOC").ToString.Trim)
      Regs += pipe(Registro("VL_DESC").ToString.Trim)
      Regs += pipe(Registro("IND_FRT").ToString.Trim)
      Regs += pipe(Registro("VL_SERV").ToString.Trim)
      Regs += pipe(Registro("VL_BC_ICMS").ToString.Trim)
      Regs += pipe(Registro("VL_ICMS").ToString.Trim)
      Regs += pipe(Registro("VL_NT").ToString.Trim)
      Regs += pipe(Registro("COD_INF").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If

    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D110 line from issuer, participant, model, series, subseries, document number, item
  ''' number, item code, service value and other value. There is no COD_CTA field, so LimparCOD_CTA
  ''' has no effect here, and no value is padded or formatted.
  ''' </summary>
  Public Function D110( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D110"

    If RS IsNot Nothing Then
      Regs += pipe(RS("IND_EMIT").ToString.Trim)
      Regs += pipe(RS("COD_PART").ToString.Trim)
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      Regs += pipe(RS("SER").ToString.Trim)
      Regs += pipe(RS("SUB").ToString.Trim)
      Regs += pipe(RS("NUM_DOC").ToString.Trim)
      Regs += pipe(RS("NUM_ITEM").ToString.Trim)
      Regs += pipe(RS("COD_ITEM").ToString.Trim)
      Regs += pipe(RS("VL_SERV").ToString.Trim)
      Regs += pipe(RS("VL_OUT").ToString.Trim)
    Else
      Regs += pipe(Registro("IND_EMIT").ToString.Trim)
      Regs += pipe(Registro("COD_PART").ToString.Trim)
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      Regs += pipe(Registro("SER").ToString.Trim)
      Regs += pipe(Registro("SUB").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC").ToString.Trim)
      Regs += pipe(Registro("NUM_ITEM").ToString.Trim)
      Regs += pipe(Registro("COD_ITEM").ToString.Trim)
      Regs += pipe(Registro("VL_SERV").ToString.Trim)
      Regs += pipe(Registro("VL_OUT").ToString.Trim)

    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D111 line with only the process number and its indicator. D209, D309, D359 and D509
  ''' write the same two fields in the same order under their own tags.
  ''' </summary>
  Public Function D111( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D111"

    If RS IsNot Nothing Then
      Regs += pipe(RS("NUM_PROC").ToString.Trim)
      Regs += pipe(RS("IND_PROC").ToString.Trim)
    Else
      Regs += pipe(Registro("NUM_PROC").ToString.Trim)
      Regs += pipe(Registro("IND_PROC").ToString.Trim)
    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D200 line that describes a range of documents, from NUM_DOC_INI to NUM_DOC_FIN, with
  ''' a CFOP, a reference date and the totals. COD_SIT is padded as in D100, and there is no COD_CTA
  ''' field.
  ''' </summary>
  Public Function D200( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D200"

    If RS IsNot Nothing Then
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      Regs += pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(RS("SER").ToString.Trim)
      Regs += pipe(RS("SUB").ToString.Trim)
      Regs += pipe(RS("NUM_DOC_INI").ToString.Trim)
      Regs += pipe(RS("NUM_DOC_FIN").ToString.Trim)
      Regs += pipe(RS("CFOP").ToString.Trim)
      ' DT_REF goes straight to Format with ddMMyyyy and has no blank test of the kind used for
      ' DT_A_P.
      Regs += pipe(Format(RS("DT_REF"), "ddMMyyyy"))
      Regs += pipe(RS("VL_DOC").ToString.Trim)
      Regs += pipe(RS("VL_DESC").ToString.Trim)
    Else
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      Regs += pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(Registro("SER").ToString.Trim)
      Regs += pipe(Registro("SUB").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC_INI").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC_FIN").ToString.Trim)
      Regs += pipe(Registro("CFOP").ToString.Trim)
      Regs += pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
      Regs += pipe(Registro("VL_DOC").ToString.Trim)
      Regs += pipe(Registro("VL_DESC").ToString.Trim)

    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D201 line with PIS CST, item value, base, rate, PIS value and account code. CST_PIS
  ''' comes before VL_ITEM here, the reverse of D101, and there is no NAT_BC_CRED, so these methods
  ''' cannot share a single field list.
  ''' </summary>
  Public Function D201( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D201"

    If RS IsNot Nothing Then
      Regs += pipe(RS("CST_PIS").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("VL_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS").ToString.Trim)
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If


    Else
      Regs += pipe(Registro("CST_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("VL_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If


    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D205 line, the COFINS twin of D201, with the same order: CST, item value, base, rate,
  ''' value and the account code, which can be blanked.
  ''' </summary>
  Public Function D205( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D205"

    If RS IsNot Nothing Then
      Regs += pipe(RS("CST_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If


    Else
      Regs += pipe(Registro("CST_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If


    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D209 line of process number and indicator, the same two fields as D111.
  ''' </summary>
  Public Function D209( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D209"

    If RS IsNot Nothing Then
      Regs += pipe(RS("NUM_PROC").ToString.Trim)
      Regs += pipe(RS("IND_PROC").ToString.Trim)
    Else
      Regs += pipe(Registro("NUM_PROC").ToString.Trim)
      Regs += pipe(Registro("IND_PROC").ToString.Trim)
    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D300 line that puts a document range, totals and both the PIS and COFINS CST, base,
  ''' rate and value into one record, then the account code. Unlike D200, it writes no COD_SIT
  ''' field, so no situation padding happens here.
  ''' </summary>
  Public Function D300( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D300"

    If RS IsNot Nothing Then
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      Regs += pipe(RS("SER").ToString.Trim)
      Regs += pipe(RS("SUB").ToString.Trim)
      Regs += pipe(RS("NUM_DOC_INI").ToString.Trim)
      Regs += pipe(RS("NUM_DOC_FIN").ToString.Trim)
      Regs += pipe(RS("CFOP").ToString.Trim)
      ' Same ddMMyyyy formatting of DT_REF as in D200, with no blank test before Format.
      Regs += pipe(Format(RS("DT_REF"), "ddMMyyyy"))
      Regs += pipe(RS("VL_DOC").ToString.Trim)
      Regs += pipe(RS("VL_DESC").ToString.Trim)
      ' PIS fields come first and COFINS fields follow in the same four-field pattern, CST, base,
      ' rate and value. Both groups are copied as stored, and nothing is computed here.
      Regs += pipe(RS("CST_PIS").ToString.Trim)
      Regs += pipe(RS("VL_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS").ToString.Trim)
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      Regs += pipe(RS("CST_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If

    Else
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      Regs += pipe(Registro("SER").ToString.Trim)
      Regs += pipe(Registro("SUB").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC_INI").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC_FIN").ToString.Trim)
      Regs += pipe(Registro("CFOP").ToString.Trim)
      Regs += pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
      Regs += pipe(Registro("VL_DOC").ToString.Trim)
      Regs += pipe(Registro("VL_DESC").ToString.Trim)
      Regs += pipe(Registro("CST_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      Regs += pipe(Registro("CST_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If

    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D309 line of process number and indicator, identical in shape to D111.
  ''' </summary>
  Public Function D309( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D309"

    If RS IsNot Nothing Then
      Regs += pipe(RS("NUM_PROC").ToString.Trim)
      Regs += pipe(RS("IND_PROC").ToString.Trim)
    Else
      Regs += pipe(Registro("NUM_PROC").ToString.Trim)
      Regs += pipe(Registro("IND_PROC").ToString.Trim)
    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' The method is named D350F but writes the tag D350, so callers reach the D350 record through
  ''' this name. It carries the ECF model and serial, document date, CRO, CRZ, final COO, grand
  ''' total and gross value, then the PIS and COFINS groups and the account code.
  ''' </summary>
  Public Function D350F( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D350"

    If RS IsNot Nothing Then
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      Regs += pipe(RS("ECF_MOD").ToString.Trim)
      Regs += pipe(RS("ECF_FAB").ToString.Trim)
      ' DT_DOC is formatted with ddMMyyyy and has no blank test first, like DT_DOC in D100.
      Regs += pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
      Regs += pipe(RS("CRO").ToString.Trim)
      Regs += pipe(RS("CRZ").ToString.Trim)
      Regs += pipe(RS("NUM_COO_FIN").ToString.Trim)
      Regs += pipe(RS("GT_FIN").ToString.Trim)
      Regs += pipe(RS("VL_BRT").ToString.Trim)
      Regs += pipe(RS("CST_PIS").ToString.Trim)
      Regs += pipe(RS("VL_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS").ToString.Trim)
      ' Each tax group here holds both a value base and rate and a quantity base and quantity
      ' rate, six fields per tax in the order CST, base, rate, quantity base, quantity rate and
      ' value.
      Regs += pipe(RS("QUANT_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS_QUANT").ToString.Trim)
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      Regs += pipe(RS("CST_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(RS("QUANT_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS_QUANT").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If

    Else
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      Regs += pipe(Registro("ECF_MOD").ToString.Trim)
      Regs += pipe(Registro("ECF_FAB").ToString.Trim)
      Regs += pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
      Regs += pipe(Registro("CRO").ToString.Trim)
      Regs += pipe(Registro("CRZ").ToString.Trim)
      Regs += pipe(Registro("NUM_COO_FIN").ToString.Trim)
      Regs += pipe(Registro("GT_FIN").ToString.Trim)
      Regs += pipe(Registro("VL_BRT").ToString.Trim)
      Regs += pipe(Registro("CST_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS").ToString.Trim)
      Regs += pipe(Registro("QUANT_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS_QUANT").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      Regs += pipe(Registro("CST_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(Registro("QUANT_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS_QUANT").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If

    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D359 line of process number and indicator, identical in shape to D111.
  ''' </summary>
  Public Function D359( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D359"

    If RS IsNot Nothing Then
      Regs += pipe(RS("NUM_PROC").ToString.Trim)
      Regs += pipe(RS("IND_PROC").ToString.Trim)
    Else
      Regs += pipe(Registro("NUM_PROC").ToString.Trim)
      Regs += pipe(Registro("IND_PROC").ToString.Trim)
    End If

    Return Regs + "|"
  End Function


  ''' <summary>
  ''' Builds a D500 line with the same opening fields as D100 minus the CT-e keys and type, then
  ''' service, third-party, ICMS and information fields. It ends with VL_PIS and VL_COFINS and has
  ''' no COD_CTA field, so LimparCOD_CTA does not apply here.
  ''' </summary>
  Public Function D500( _
        ByRef Registro As DataRow, _
        ByRef RS As OleDb.OleDbDataReader _
        ) As String
    Dim Regs As String = "D500"

    If RS IsNot Nothing Then
      Regs += pipe(RS("IND_OPER").ToString.Trim)
      Regs += pipe(RS("IND_EMIT").ToString.Trim)
      Regs += pipe(RS("COD_PART").ToString.Trim)
      Regs += pipe(RS("COD_MOD").ToString.Trim)
      ' Same two-digit padding as D100: for example, "2" gives "02" and a blank gives "00".
      Regs += pipe(Format(Val(RS("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(RS("SER").ToString.Trim)
      Regs += pipe(RS("SUB").ToString.Trim)
      Regs += pipe(RS("NUM_DOC").ToString.Trim)
      Regs += pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
      ' As in D100, a blank or DBNull DT_A_P is written as an empty field, and only a non-blank
      ' value is formatted as ddMMyyyy.
      If (RS("DT_A_P").ToString.Trim.Length = 0) Then
        Regs += pipe(RS("DT_A_P").ToString.Trim)
      Else
        Regs += pipe(Format(RS("DT_A_P"), "ddMMyyyy"))
      End If
      Regs += pipe(RS("VL_DOC").ToString.Trim)
      Regs += pipe(RS("VL_DESC").ToString.Trim)
      Regs += pipe(RS("VL_SERV").ToString.Trim)
      Regs += pipe(RS("VL_SERV_NT").ToString.Trim)
      Regs += pipe(RS("VL_TERC").ToString.Trim)
      Regs += pipe(RS("VL_DA").ToString.Trim)
      Regs += pipe(RS("VL_BC_ICMS").ToString.Trim)
      Regs += pipe(RS("VL_ICMS").ToString.Trim)
      Regs += pipe(RS("COD_INF").ToString.Trim)
      ' The record closes with the PIS and COFINS values, copied as stored. No base or rate is
      ' written alongside them in this record.
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)

    Else
      Regs += pipe(Registro("IND_OPER").ToString.Trim)
      Regs += pipe(Registro("IND_EMIT").ToString.Trim)
      Regs += pipe(Registro("COD_PART").ToString.Trim)
      Regs += pipe(Registro("COD_MOD").ToString.Trim)
      Regs += pipe(Format(Val(Registro("COD_SIT").ToString.Trim), "00"))
      Regs += pipe(Registro("SER").ToString.Trim)
      Regs += pipe(Registro("SUB").ToString.Trim)
      Regs += pipe(Registro("NUM_DOC").ToString.Trim)
      Regs += pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
      If (Registro("DT_A_P").ToString.Trim.Length = 0) Then
        Regs += pipe(Registro("DT_A_P").ToString.Trim)
      Else
        Regs += pipe(Format(Registro("DT_A_P"), "ddMMyyyy"))
      End If
      Regs += pipe(Registro("VL_DOC").ToString.Trim)
      Regs += pipe(Registro("VL_DESC").ToString.Trim)
      Regs += pipe(Registro("VL_SERV").ToString.Trim)
      Regs += pipe(Registro("VL_SERV_NT").ToString.Trim)
      Regs += pipe(Registro("VL_TERC").ToString.Trim)
      Regs += pipe(Registro("VL_DA").ToString.Trim)
      Regs += pipe(Registro("VL_BC_ICMS").ToString.Trim)
      Regs += pipe(Registro("VL_ICMS").ToString.Trim)
      Regs += pipe(Registro("COD_INF").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
    End If


    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D501 line with the order CST_PIS, VL_ITEM, NAT_BC_CRED, base, rate, PIS value and
  ''' account code. This differs from D101, which starts with IND_NAT_FRT and puts VL_ITEM before
  ''' the CST.
  ''' </summary>
  Public Function D501( _
       ByRef Registro As DataRow, _
       ByRef RS As OleDb.OleDbDataReader _
       ) As String
    Dim Regs As String = "D501"

    If RS IsNot Nothing Then
      Regs += pipe(RS("CST_PIS").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(RS("VL_BC_PIS").ToString.Trim)
      Regs += pipe(RS("ALIQ_PIS").ToString.Trim)
      Regs += pipe(RS("VL_PIS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If


    Else
      Regs += pipe(Registro("CST_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(Registro("VL_BC_PIS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_PIS").ToString.Trim)
      Regs += pipe(Registro("VL_PIS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If


    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D505 line, the COFINS twin of D501, with the same field order and the same COD_CTA
  ''' blanking.
  ''' </summary>
  Public Function D505( _
       ByRef Registro As DataRow, _
       ByRef RS As OleDb.OleDbDataReader _
       ) As String
    Dim Regs As String = "D505"

    If RS IsNot Nothing Then
      Regs += pipe(RS("CST_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_ITEM").ToString.Trim)
      Regs += pipe(RS("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(RS("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(RS("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(RS("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(RS("COD_CTA").ToString.Trim)
      End If


    Else
      Regs += pipe(Registro("CST_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_ITEM").ToString.Trim)
      Regs += pipe(Registro("NAT_BC_CRED").ToString.Trim)
      Regs += pipe(Registro("VL_BC_COFINS").ToString.Trim)
      Regs += pipe(Registro("ALIQ_COFINS").ToString.Trim)
      Regs += pipe(Registro("VL_COFINS").ToString.Trim)
      If (LimparCOD_CTA = "S") Then
        Regs += pipe("")
      Else
        Regs += pipe(Registro("COD_CTA").ToString.Trim)
      End If


    End If

    Return Regs + "|"
  End Function

  ''' <summary>
  ''' Builds a D509 line of process number and indicator, the last of the five methods with this
  ''' two-field layout.
  ''' </summary>
  Public Function D509( _
       ByRef Registro As DataRow, _
       ByRef RS As OleDb.OleDbDataReader _
       ) As String
    Dim Regs As String = "D509"

    If RS IsNot Nothing Then
      Regs += pipe(RS("NUM_PROC").ToString.Trim)
      Regs += pipe(RS("IND_PROC").ToString.Trim)
    Else
      Regs += pipe(Registro("NUM_PROC").ToString.Trim)
      Regs += pipe(Registro("IND_PROC").ToString.Trim)
    End If

    ' As in every method here, the closing "|" is added after the last field, so a record with two
    ' fields ends with the indicator followed by "|".
    Return Regs + "|"
  End Function

End Class 'TORROREXAppGerarTXTFederalRegistros
