' Builds pipe-delimited text lines for records of blocks D (D600 to D990) and F (F001 to F211) of
' a federal fiscal file, one function per record type. Each function starts a string with the
' record tag and appends, in a fixed order, one value per column, each passed through pipe. The
' values come from the OleDbDataReader when one is given, and otherwise from the DataRow. The
' functions share only the LimparCOD_CTA member, which decides whether the COD_CTA column is
' written or left empty. The caller chooses the function for each record and writes or collects
' the strings it returns.
Imports System.Data.OleDb
Imports System.Data
Imports MideFen.MideFenTexto

Partial Public Class TORROREXAppGerarTXTFederalRegistros

#Region "Bloco D600 910 - Prest Serv. ICMS"

    ''' <summary>Função que formata o layout D600 conforme os campos especificados.</summary>
    Public Function D600F(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' The tag is the first field of the line; the columns are appended after it in the order
        ' the layout expects, so moving or removing one of these statements moves every later
        ' field.
        Dim Texto As String = "D600"
        ' A non-null reader always wins and Registro is then ignored. The reader must already be
        ' on a row (Read called and True), or reading a column throws. If both arguments are
        ' Nothing, the Else branch fails with a NullReferenceException on the first Registro
        ' access.
        If RS IsNot Nothing Then
            ' A DBNull column gives an empty string through ToString, so a null value becomes an
            ' empty field rather than an error. Trim only removes leading and trailing whitespace;
            ' spaces inside the value stay. A column name the reader does not have throws instead
            ' of producing an empty field.
            Texto &= pipe(RS("COD_MOD").ToString.Trim)
            Texto &= pipe(RS("COD_MUN").ToString.Trim)
            Texto &= pipe(RS("SER").ToString.Trim)
            Texto &= pipe(RS("SUB").ToString.Trim)
            Texto &= pipe(RS("IND_REC").ToString.Trim)
            Texto &= pipe(RS("QTD_CONS").ToString.Trim)
            ' Dates go through Format with "ddMMyyyy": two-digit day, two-digit month and
            ' four-digit year, with no separators, eight characters in all. The column must hold a
            ' value Format can treat as a date for this pattern to apply.
            Texto &= pipe(Format(RS("DT_DOC_INI"), "ddMMyyyy"))

            Texto &= pipe(Format(RS("DT_DOC_FIN"), "ddMMyyyy"))

            ' Monetary and quantity columns are written with plain ToString, so numeric types
            ' follow the current culture's decimal separator and carry no fixed number of
            ' decimals. Any rounding or padding must already be done in the query or table that
            ' feeds this function.
            Texto &= pipe(RS("VL_DOC").ToString.Trim)
            Texto &= pipe(RS("VL_DESC").ToString.Trim)
            Texto &= pipe(RS("VL_SERV").ToString.Trim)
            Texto &= pipe(RS("VL_SERV_NT").ToString.Trim)
            Texto &= pipe(RS("VL_TERC").ToString.Trim)
            Texto &= pipe(RS("VL_DA").ToString.Trim)
            Texto &= pipe(RS("VL_BC_ICMS").ToString.Trim)
            Texto &= pipe(RS("VL_ICMS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
        Else
            ' This branch must mirror the reader branch column for column and in the same order,
            ' because the same layout is produced from either source. A change to one branch has
            ' to be repeated in the other.
            Texto &= pipe(Registro("COD_MOD").ToString.Trim)
            Texto &= pipe(Registro("COD_MUN").ToString.Trim)
            Texto &= pipe(Registro("SER").ToString.Trim)
            Texto &= pipe(Registro("SUB").ToString.Trim)
            Texto &= pipe(Registro("IND_REC").ToString.Trim)
            Texto &= pipe(Registro("QTD_CONS").ToString.Trim)
            Texto &= pipe(Format(Registro("DT_DOC_INI"), "ddMMyyyy"))

            Texto &= pipe(Format(Registro("DT_DOC_FIN"), "ddMMyyyy"))

            Texto &= pipe(Registro("VL_DOC").ToString.Trim)
            Texto &= pipe(Registro("VL_DESC").ToString.Trim)
            Texto &= pipe(Registro("VL_SERV").ToString.Trim)
            Texto &= pipe(Registro("VL_SERV_NT").ToString.Trim)
            Texto &= pipe(Registro("VL_TERC").ToString.Trim)
            Texto &= pipe(Registro("VL_DA").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_ICMS").ToString.Trim)
            Texto &= pipe(Registro("VL_ICMS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
        End If
        ' A final "|" is appended after the last field, so every function returns the tag, each
        ' field as shaped by pipe, and then this closing character.
        Return Texto & "|"
    End Function

    ''' <summary>Função que formata o layout D601 conforme os campos especificados.</summary>
    Public Function D601(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' D601 follows the same pattern with the PIS columns. COD_CTA is the last field here, and
        ' its content depends on the LimparCOD_CTA setting.
        Dim Texto As String = "D601"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("COD_CLASS").ToString.Trim)
            Texto &= pipe(RS("VL_ITEM").ToString.Trim)
            Texto &= pipe(RS("VL_DESC").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            ' When LimparCOD_CTA equals exactly "S", the COD_CTA column is never read and an empty
            ' value goes through pipe in its place. The field slot is therefore kept and the
            ' column count stays the same; any other value, including "s" or an empty string,
            ' writes the column.
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            ' This is the DataRow path. The LimparCOD_CTA check below is repeated here, so
            ' blanking COD_CTA behaves the same whatever the data source.
            Texto &= pipe(Registro("COD_CLASS").ToString.Trim)
            Texto &= pipe(Registro("VL_ITEM").ToString.Trim)
            Texto &= pipe(Registro("VL_DESC").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If
        ' The closing "|" follows the COD_CTA field, whether that field was read or blanked.
        Return Texto & "|"
    End Function

    ''' <summary>Função que formata o layout D605 conforme os campos especificados.</summary>
    Public Function D605(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' D605 has the same field positions as D601, but reads the COFINS columns (CST_COFINS,
        ' VL_BC_COFINS, ALIQ_COFINS, VL_COFINS) where D601 reads the PIS ones. The shared fields
        ' COD_CLASS, VL_ITEM and VL_DESC come first in both.
        Dim Texto As String = "D605"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("COD_CLASS").ToString.Trim)
            Texto &= pipe(RS("VL_ITEM").ToString.Trim)
            Texto &= pipe(RS("VL_DESC").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
            ' This applies the same COD_CTA rule as in D601, so both records of the pair are
            ' blanked or kept together.
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Texto &= pipe(Registro("COD_CLASS").ToString.Trim)
            Texto &= pipe(Registro("VL_ITEM").ToString.Trim)
            Texto &= pipe(Registro("VL_DESC").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If
        Return Texto & "|"
    End Function

    ''' <summary>Função que formata o layout D609 conforme os campos especificados.</summary>
    Public Function D609(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' D609 writes only NUM_PROC and IND_PROC. F111, F129, F139 and F211 read the same two
        ' columns in the same order and differ from it only in the tag.
        Dim Texto As String = "D609"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NUM_PROC").ToString.Trim)
            Texto &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            Texto &= pipe(Registro("NUM_PROC").ToString.Trim)
            Texto &= pipe(Registro("IND_PROC").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary>Função que formata o layout D990 conforme os campos especificados.</summary>
    Public Function D990(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' D990 writes a single count taken from the QTD_LIN_D_FED column. The function does no
        ' counting itself, so that column must already hold the total computed elsewhere before
        ' this is called.
        Dim Texto As String = "D990"
        If RS IsNot Nothing Then
            ' The count goes through ToString, so it is written exactly as stored; a null column
            ' produces an empty field.
            Texto &= pipe(RS("QTD_LIN_D_FED").ToString.Trim)
        Else
            Texto &= pipe(Registro("QTD_LIN_D_FED").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

#End Region

#Region "Bloco F"

    ''' <summary> Função que formata o layout F001 conforme os campos especificados.</summary>
    Public Function F001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F001 writes only IND_MOV, read from whichever source is present.
        Dim Texto As String = "F001"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("IND_MOV").ToString.Trim)
        Else
            Texto &= pipe(Registro("IND_MOV").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F010 conforme os campos especificados.</summary>
    Public Function F010(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' CNPJ is written as stored. If the column is numeric rather than text, ToString drops
        ' leading zeros, so the column type decides whether those digits survive.
        Dim Texto As String = "F010"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("CNPJ").ToString.Trim)
        Else
            Texto &= pipe(Registro("CNPJ").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F100 conforme os campos especificados.</summary>
    Public Function F100(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F100 mixes identifiers, one date, PIS and COFINS values, and ends with descriptive
        ' columns. COD_CTA sits among the later fields, so blanking it must not shift COD_CCUS or
        ' DESC_DOC_OPER.
        Dim Texto As String = "F100"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("IND_OPER").ToString.Trim)
            Texto &= pipe(RS("COD_PART").ToString.Trim)
            Texto &= pipe(RS("COD_ITEM").ToString.Trim)
            ' DT_OPER is the only column of this record formatted as a date; all the others pass
            ' through ToString.
            Texto &= pipe(Format(RS("DT_OPER"), "ddMMyyyy"))

            Texto &= pipe(RS("VL_OPER").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
            Texto &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("IND_ORIG_CRED").ToString.Trim)
            ' The COD_CTA rule here falls in the middle of the line. The empty placeholder keeps
            ' COD_CCUS and DESC_DOC_OPER in their positions when the account code is suppressed.
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
            ' COD_CCUS and DESC_DOC_OPER are read after the COD_CTA decision in both branches, so
            ' their position does not depend on LimparCOD_CTA.
            Texto &= pipe(RS("COD_CCUS").ToString.Trim)
            Texto &= pipe(RS("DESC_DOC_OPER").ToString.Trim)
        Else
            Texto &= pipe(Registro("IND_OPER").ToString.Trim)
            Texto &= pipe(Registro("COD_PART").ToString.Trim)
            Texto &= pipe(Registro("COD_ITEM").ToString.Trim)
            Texto &= pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))

            Texto &= pipe(Registro("VL_OPER").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
            Texto &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
            Texto &= pipe(Registro("COD_CCUS").ToString.Trim)
            Texto &= pipe(Registro("DESC_DOC_OPER").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F111 conforme os campos especificados.</summary>
    Public Function F111(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F111 has the same two process fields as D609, with its own tag.
        Dim Texto As String = "F111"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NUM_PROC").ToString.Trim)
            Texto &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            Texto &= pipe(Registro("NUM_PROC").ToString.Trim)
            Texto &= pipe(Registro("IND_PROC").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F120 conforme os campos especificados.</summary>
    Public Function F120(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F120 reads its columns in this order: credit base nature and asset identification, then
        ' the PIS and COFINS groups, then COD_CTA, COD_CCUS and DESC_BEM_IMOB. It has no date
        ' columns, so every value goes through ToString.
        Dim Texto As String = "F120"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("IDENT_BEM_IMOB").ToString.Trim)
            Texto &= pipe(RS("IND_ORIG_CRED").ToString.Trim)
            Texto &= pipe(RS("IND_UTIL_BEM_IMOB").ToString.Trim)
            Texto &= pipe(RS("VL_OPER_DEP").ToString.Trim)
            Texto &= pipe(RS("PARC_OPER_NAO_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
            ' COD_CTA is blanked by the shared LimparCOD_CTA setting, and the descriptive fields
            ' that follow keep their places.
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
            Texto &= pipe(RS("COD_CCUS").ToString.Trim)
            Texto &= pipe(RS("DESC_BEM_IMOB").ToString.Trim)
        Else
            Texto &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("IDENT_BEM_IMOB").ToString.Trim)
            Texto &= pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            Texto &= pipe(Registro("IND_UTIL_BEM_IMOB").ToString.Trim)
            Texto &= pipe(Registro("VL_OPER_DEP").ToString.Trim)
            Texto &= pipe(Registro("PARC_OPER_NAO_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
            Texto &= pipe(Registro("COD_CCUS").ToString.Trim)
            Texto &= pipe(Registro("DESC_BEM_IMOB").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F129 conforme os campos especificados.</summary>
    Public Function F129(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F129 has the same two process fields as D609 and F111, with its own tag.
        Dim Texto As String = "F129"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NUM_PROC").ToString.Trim)
            Texto &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            Texto &= pipe(Registro("NUM_PROC").ToString.Trim)
            Texto &= pipe(Registro("IND_PROC").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F130 conforme os campos especificados.</summary>
    Public Function F130(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F130 extends the F120 sequence with MES_OPER_AQUIS, VL_OPER_AQUIS, VL_BC_CRED and
        ' IND_NR_PARC. It ends with the same COD_CTA, COD_CCUS and DESC_BEM_IMOB trio as F120.
        Dim Texto As String = "F130"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("IDENT_BEM_IMOB").ToString.Trim)
            Texto &= pipe(RS("IND_ORIG_CRED").ToString.Trim)
            Texto &= pipe(RS("IND_UTIL_BEM_IMOB").ToString.Trim)
            ' MES_OPER_AQUIS goes through ToString, not Format, so it is written exactly as the
            ' source stores it. Any month format required by the layout must already be present in
            ' the data.
            Texto &= pipe(RS("MES_OPER_AQUIS").ToString.Trim)
            Texto &= pipe(RS("VL_OPER_AQUIS").ToString.Trim)
            Texto &= pipe(RS("PARC_OPER_NAO_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("VL_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("IND_NR_PARC").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
            Texto &= pipe(RS("COD_CCUS").ToString.Trim)
            Texto &= pipe(RS("DESC_BEM_IMOB").ToString.Trim)
        Else
            Texto &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("IDENT_BEM_IMOB").ToString.Trim)
            Texto &= pipe(Registro("IND_ORIG_CRED").ToString.Trim)
            Texto &= pipe(Registro("IND_UTIL_BEM_IMOB").ToString.Trim)
            Texto &= pipe(Registro("MES_OPER_AQUIS").ToString.Trim)
            Texto &= pipe(Registro("VL_OPER_AQUIS").ToString.Trim)
            Texto &= pipe(Registro("PARC_OPER_NAO_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("IND_NR_PARC").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
            Texto &= pipe(Registro("COD_CCUS").ToString.Trim)
            Texto &= pipe(Registro("DESC_BEM_IMOB").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F139 conforme os campos especificados.</summary>
    Public Function F139(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F139 has the same two process fields as the other process records, with its own tag.
        Dim Texto As String = "F139"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NUM_PROC").ToString.Trim)
            Texto &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            Texto &= pipe(Registro("NUM_PROC").ToString.Trim)
            Texto &= pipe(Registro("IND_PROC").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F150 conforme os campos especificados.</summary>
    Public Function F150(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F150 has no separate PIS or COFINS base columns. Each tax contributes its CST, its rate
        ' and its credit value, and DESC_EST comes before COD_CTA.
        Dim Texto As String = "F150"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("VL_TOT_EST").ToString.Trim)
            Texto &= pipe(RS("EST_IMP").ToString.Trim)
            Texto &= pipe(RS("VL_BC_EST").ToString.Trim)
            Texto &= pipe(RS("VL_BC_MEN_EST").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS").ToString.Trim)
            Texto &= pipe(RS("DESC_EST").ToString.Trim)
            ' Here COD_CTA is the last field, so blanking it leaves an empty final field just
            ' before the closing "|".
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(RS("COD_CTA").ToString.Trim)
            End If
        Else
            Texto &= pipe(Registro("NAT_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("VL_TOT_EST").ToString.Trim)
            Texto &= pipe(Registro("EST_IMP").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_EST").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_MEN_EST").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS").ToString.Trim)
            Texto &= pipe(Registro("DESC_EST").ToString.Trim)
            If LimparCOD_CTA = "S" Then
                Texto &= pipe("")
            Else
                Texto &= pipe(Registro("COD_CTA").ToString.Trim)
            End If
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F200 conforme os campos especificados.</summary>
    Public Function F200(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F200 writes the operation and property identifiers first, then DT_OPER as a date, then
        ' totals, the PIS and COFINS groups, and finally PERC_REC_RECEB, IND_NAT_EMP and INF_COMP.
        Dim Texto As String = "F200"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("IND_OPER").ToString.Trim)
            Texto &= pipe(RS("UNID_IMOB").ToString.Trim)
            Texto &= pipe(RS("IDENT_EMP").ToString.Trim)
            Texto &= pipe(RS("DESC_UNID_IMOB").ToString.Trim)
            Texto &= pipe(RS("NUM_CONT").ToString.Trim)
            ' CPF_CNPJ_ADQU is written as stored, with the same leading-zero caveat as CNPJ in
            ' F010 if the column is numeric.
            Texto &= pipe(RS("CPF_CNPJ_ADQU").ToString.Trim)

            ' DT_OPER uses the same "ddMMyyyy" pattern as the other dates in this file.
            Texto &= pipe(Format(RS("DT_OPER"), "ddMMyyyy"))

            Texto &= pipe(RS("VL_TOT_VEND").ToString.Trim)
            Texto &= pipe(RS("VL_REC_ACUM").ToString.Trim)
            Texto &= pipe(RS("VL_TOT_REC").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_PIS").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_COFINS").ToString.Trim)
            ' PERC_REC_RECEB is a percentage written with plain ToString, so its decimal separator
            ' follows the current culture, like the monetary fields.
            Texto &= pipe(RS("PERC_REC_RECEB").ToString.Trim)
            Texto &= pipe(RS("IND_NAT_EMP").ToString.Trim)
            Texto &= pipe(RS("INF_COMP").ToString.Trim)
        Else
            Texto &= pipe(Registro("IND_OPER").ToString.Trim)
            Texto &= pipe(Registro("UNID_IMOB").ToString.Trim)
            Texto &= pipe(Registro("IDENT_EMP").ToString.Trim)
            Texto &= pipe(Registro("DESC_UNID_IMOB").ToString.Trim)
            Texto &= pipe(Registro("NUM_CONT").ToString.Trim)
            Texto &= pipe(Registro("CPF_CNPJ_ADQU").ToString.Trim)

            Texto &= pipe(Format(Registro("DT_OPER"), "ddMMyyyy"))

            Texto &= pipe(Registro("VL_TOT_VEND").ToString.Trim)
            Texto &= pipe(Registro("VL_REC_ACUM").ToString.Trim)
            Texto &= pipe(Registro("VL_TOT_REC").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_PIS").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_COFINS").ToString.Trim)
            Texto &= pipe(Registro("PERC_REC_RECEB").ToString.Trim)
            Texto &= pipe(Registro("IND_NAT_EMP").ToString.Trim)
            Texto &= pipe(Registro("INF_COMP").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F205 conforme os campos especificados.</summary>
    Public Function F205(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F205 writes five cost columns, then for PIS and for COFINS in turn a CST, a rate and
        ' four credit values. The PIS group always precedes the COFINS group, and no date or
        ' COD_CTA field is involved.
        Dim Texto As String = "F205"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("VL_CUS_INC_ACUM_ANT").ToString.Trim)
            Texto &= pipe(RS("VL_CUS_INC_PER_ESC").ToString.Trim)
            Texto &= pipe(RS("VL_CUS_INC_ACUM").ToString.Trim)
            Texto &= pipe(RS("VL_EXC_BC_CUS_INC_ACUM").ToString.Trim)
            Texto &= pipe(RS("VL_BC_CUS_INC").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS_ACUM").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS_DESC_ANT").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS_DESC").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS_DESC_FUT").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS_ACUM").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS_DESC_ANT").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS_DESC").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS_DESC_FUT").ToString.Trim)
        Else
            Texto &= pipe(Registro("VL_CUS_INC_ACUM_ANT").ToString.Trim)
            Texto &= pipe(Registro("VL_CUS_INC_PER_ESC").ToString.Trim)
            Texto &= pipe(Registro("VL_CUS_INC_ACUM").ToString.Trim)
            Texto &= pipe(Registro("VL_EXC_BC_CUS_INC_ACUM").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_CUS_INC").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS_ACUM").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS_DESC_ANT").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS_DESC").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS_DESC_FUT").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS_ACUM").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS_DESC_ANT").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS_DESC").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS_DESC_FUT").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F210 conforme os campos especificados.</summary>
    Public Function F210(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F210 writes four budget and base columns, then CST, rate and used credit for PIS and
        ' then for COFINS, with no optional fields.
        Dim Texto As String = "F210"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("VL_CUS_ORC").ToString.Trim)
            Texto &= pipe(RS("VL_EXC").ToString.Trim)
            Texto &= pipe(RS("VL_CUS_ORC_AJU").ToString.Trim)
            Texto &= pipe(RS("VL_BC_CRED").ToString.Trim)
            Texto &= pipe(RS("CST_PIS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_PIS_UTIL").ToString.Trim)
            Texto &= pipe(RS("CST_COFINS").ToString.Trim)
            Texto &= pipe(RS("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(RS("VL_CRED_COFINS_UTIL").ToString.Trim)
        Else
            Texto &= pipe(Registro("VL_CUS_ORC").ToString.Trim)
            Texto &= pipe(Registro("VL_EXC").ToString.Trim)
            Texto &= pipe(Registro("VL_CUS_ORC_AJU").ToString.Trim)
            Texto &= pipe(Registro("VL_BC_CRED").ToString.Trim)
            Texto &= pipe(Registro("CST_PIS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_PIS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_PIS_UTIL").ToString.Trim)
            Texto &= pipe(Registro("CST_COFINS").ToString.Trim)
            Texto &= pipe(Registro("ALIQ_COFINS").ToString.Trim)
            Texto &= pipe(Registro("VL_CRED_COFINS_UTIL").ToString.Trim)
        End If
        Return Texto & "|"
    End Function

    ''' <summary> Função que formata o layout F211 conforme os campos especificados.</summary>
    Public Function F211(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        ' F211 has the same two process fields as D609, with its own tag.
        Dim Texto As String = "F211"
        If RS IsNot Nothing Then
            Texto &= pipe(RS("NUM_PROC").ToString.Trim)
            Texto &= pipe(RS("IND_PROC").ToString.Trim)
        Else
            Texto &= pipe(Registro("NUM_PROC").ToString.Trim)
            Texto &= pipe(Registro("IND_PROC").ToString.Trim)
        End If
        ' Like every function in this file, F211 returns the assembled text with a trailing "|",
        ' so all records built here end the same way.
        Return Texto & "|"
    End Function


#End Region

End Class
