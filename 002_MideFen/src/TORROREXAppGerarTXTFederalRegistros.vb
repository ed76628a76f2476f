' Turns one source row into one pipe-delimited text line per record type, taking values from an
' OleDbDataReader when one is passed and otherwise from a DataRow. Every builder starts with its
' record code, appends each column through pipe, which adds a leading "|" and trims, and closes
' with a final "|", so fields "1" and "X" come out as "CODE|1|X|". Columns are read by name, so
' whichever source is used must expose every column a builder asks for. The CODVER field set by
' the caller changes the shape of the 0110 record, and A100 blanks most of its fields for two
' situation codes while keeping the field count the same.
Imports System.Data.OleDb

<Serializable()> _
Partial Public Class TORROREXAppGerarTXTFederalRegistros

    ''' <summary>
    ''' CODVER is compared as text in R_0110 to decide whether that record gets a fourth field. It
    ''' starts as an empty string, which sorts below "003", so the field is left out until the
    ''' caller sets a version.
    ''' </summary>
    Public CODVER As String = "", DT_FIN As String, LimparCOD_CTA As String = ""

    ''' <summary>
    ''' Every field goes through here, so each gets exactly one leading "|" and loses its leading
    ''' and trailing spaces. An empty value still yields "|", which keeps the column present: "  12
    ''' " becomes "|12" and "" becomes "|".
    ''' </summary>
    Private Function pipe(ByVal Valor As String) As String
        Return "|" & Trim(Valor)
    End Function

    ''' <summary>
    ''' Header line with thirteen fields. As in every builder, the reader wins when both sources are
    ''' passed, and Registro is read only when RS is Nothing; with both Nothing, the first column
    ''' access fails. A database null becomes an empty field because DBNull converts to an empty
    ''' string.
    ''' </summary>
    Public Function R_0000(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0000"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_VER").ToString.Trim)
            Linha &= pipe(RS("TIPO_ESCRIT").ToString.Trim)
            Linha &= pipe(RS("IND_SIT_ESP").ToString.Trim)
            Linha &= pipe(RS("NUM_REC_ANTERIOR").ToString.Trim)
            ' Format with "ddMMyyyy" writes a two-digit day, a two-digit month and a four-digit
            ' year with no separators. Every date field in the file uses this same pattern.
            Linha &= pipe(Format(RS("DT_INI"), "ddMMyyyy"))
            Linha &= pipe(Format(RS("DT_FIN"), "ddMMyyyy"))
            Linha &= pipe(RS("NOME").ToString.Trim)
            Linha &= pipe(RS("CNPJ").ToString.Trim)
            Linha &= pipe(RS("UF").ToString.Trim)
            Linha &= pipe(RS("COD_NUM").ToString.Trim)
            Linha &= pipe(RS("SUFRAMA").ToString.Trim)
            Linha &= pipe(RS("IND_NAT_PJ").ToString.Trim)
            Linha &= pipe(RS("IND_ATIV").ToString.Trim)
        Else
            ' The DataRow branch reads the same column names in the same order as the reader
            ' branch, so both sources must share one schema. A change to one branch must be
            ' mirrored in the other, or the two sources produce different layouts.
            Linha &= pipe(Registro("COD_VER").ToString.Trim)
            Linha &= pipe(Registro("TIPO_ESCRIT").ToString.Trim)
            Linha &= pipe(Registro("IND_SIT_ESP").ToString.Trim)
            Linha &= pipe(Registro("NUM_REC_ANTERIOR").ToString.Trim)
            Linha &= pipe(Format(Registro("DT_INI"), "ddMMyyyy"))
            Linha &= pipe(Format(Registro("DT_FIN"), "ddMMyyyy"))
            Linha &= pipe(Registro("NOME").ToString.Trim)
            Linha &= pipe(Registro("CNPJ").ToString.Trim)
            Linha &= pipe(Registro("UF").ToString.Trim)
            Linha &= pipe(Registro("COD_NUM").ToString.Trim)
            Linha &= pipe(Registro("SUFRAMA").ToString.Trim)
            Linha &= pipe(Registro("IND_NAT_PJ").ToString.Trim)
            Linha &= pipe(Registro("IND_ATIV").ToString.Trim)
        End If
        ' The closing "|" makes the line end in a delimiter, so a header whose trailing fields are
        ' empty still ends with "||".
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Single-field record; an IND_MOV_FED of "0" gives "0001|0|".
    ''' </summary>
    Public Function R_0001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0001"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("IND_MOV_FED").ToString.Trim)
        Else
            Linha &= pipe(Registro("IND_MOV_FED").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Always emits three fields, and a fourth only when CODVER is at least "003".
    ''' </summary>
    Public Function R_0110(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0110"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_INC_TRIB").ToString.Trim)
            Linha &= pipe(RS("IND_APRO_CRED").ToString.Trim)
            Linha &= pipe(RS("COD_TIPO_CONT").ToString.Trim)

            ' This is a string comparison, not a numeric one: "003" and "010" pass, while "002"
            ' and the empty default fail. "3" also passes because its first character sorts above
            ' '0', so versions should be zero-padded to three digits for this to act as a version
            ' check.
            If CODVER >= "003" Then
                ' When the fourth field is present, it carries IND_REG_CUM only if COD_INC_TRIB is
                ' exactly "2" after trimming. Any other code writes an empty field, so the line
                ' still has four columns.
                If RS("COD_INC_TRIB").ToString.Trim = "2" Then
                    Linha &= pipe(RS("IND_REG_CUM").ToString.Trim)
                Else
                    Linha &= pipe("")
                End If
            End If

        Else
            Linha &= pipe(Registro("COD_INC_TRIB").ToString.Trim)
            Linha &= pipe(Registro("IND_APRO_CRED").ToString.Trim)
            Linha &= pipe(Registro("COD_TIPO_CONT").ToString.Trim)
            If CODVER >= "003" Then
                If Registro("COD_INC_TRIB").ToString.Trim = "2" Then
                    Linha &= pipe(Registro("IND_REG_CUM").ToString.Trim)
                Else
                    Linha &= pipe("")
                End If
            End If
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Thirteen fields in fixed order. The order of these appends is the column order of the
    ''' output, so inserting a field shifts every later column.
    ''' </summary>
    Public Function R_0100(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0100"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("NOME").ToString.Trim)
            Linha &= pipe(RS("CPF").ToString.Trim)
            Linha &= pipe(RS("CRC").ToString.Trim)
            Linha &= pipe(RS("CNPJ").ToString.Trim)
            Linha &= pipe(RS("CEP").ToString.Trim)
            Linha &= pipe(RS("ENDERECO").ToString.Trim)
            Linha &= pipe(RS("NUM").ToString.Trim)
            Linha &= pipe(RS("COMPL").ToString.Trim)
            Linha &= pipe(RS("BAIRRO").ToString.Trim)
            Linha &= pipe(RS("FONE").ToString.Trim)
            Linha &= pipe(RS("FAX").ToString.Trim)
            Linha &= pipe(RS("EMAIL").ToString.Trim)
            Linha &= pipe(RS("COD_MUN").ToString.Trim)
        Else
            Linha &= pipe(Registro("NOME").ToString.Trim)
            Linha &= pipe(Registro("CPF").ToString.Trim)
            Linha &= pipe(Registro("CRC").ToString.Trim)
            Linha &= pipe(Registro("CNPJ").ToString.Trim)
            Linha &= pipe(Registro("CEP").ToString.Trim)
            Linha &= pipe(Registro("ENDERECO").ToString.Trim)
            Linha &= pipe(Registro("NUM").ToString.Trim)
            Linha &= pipe(Registro("COMPL").ToString.Trim)
            Linha &= pipe(Registro("BAIRRO").ToString.Trim)
            Linha &= pipe(Registro("FONE").ToString.Trim)
            Linha &= pipe(Registro("FAX").ToString.Trim)
            Linha &= pipe(Registro("EMAIL").ToString.Trim)
            Linha &= pipe(Registro("COD_MUN").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Five amount columns, copied as the source renders them to text. No number formatting is
    ''' applied here, so digits and decimal separators are whatever ToString produces for the column
    ''' type under the current culture.
    ''' </summary>
    Public Function R_0111(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0111"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("REC_BRU_NCUM_TRIB_MI").ToString.Trim)
            Linha &= pipe(RS("REC_BRU_NCUM_NT_MI").ToString.Trim)
            Linha &= pipe(RS("REC_BRU_NCUM_EXP").ToString.Trim)
            Linha &= pipe(RS("REC_BRU_CUM").ToString.Trim)
            Linha &= pipe(RS("REC_BRU_TOTAL").ToString.Trim)
        Else
            Linha &= pipe(Registro("REC_BRU_NCUM_TRIB_MI").ToString.Trim)
            Linha &= pipe(Registro("REC_BRU_NCUM_NT_MI").ToString.Trim)
            Linha &= pipe(Registro("REC_BRU_NCUM_EXP").ToString.Trim)
            Linha &= pipe(Registro("REC_BRU_CUM").ToString.Trim)
            Linha &= pipe(Registro("REC_BRU_TOTAL").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two-field record: MES_REFER and INF_COMP, both trimmed.
    ''' </summary>
    Public Function R_0120(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String

        Dim Linha As String = "0120"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("MES_REFER").ToString.Trim)
            Linha &= pipe(RS("INF_COMP").ToString.Trim)
        Else
            Linha &= pipe(Registro("MES_REFER").ToString.Trim)
            Linha &= pipe(Registro("INF_COMP").ToString.Trim)
        End If

        Return Linha & "|"

    End Function

    ''' <summary>
    ''' Eight fields, all trimmed and otherwise written as read.
    ''' </summary>
    Public Function R_0140(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0140"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_EST").ToString.Trim)
            Linha &= pipe(RS("NOME").ToString.Trim)
            Linha &= pipe(RS("CNPJ").ToString.Trim)
            Linha &= pipe(RS("UF").ToString.Trim)
            Linha &= pipe(RS("IE").ToString.Trim)
            Linha &= pipe(RS("COD_MUN").ToString.Trim)
            Linha &= pipe(RS("IM").ToString.Trim)
            Linha &= pipe(RS("SUFRAMA").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_EST").ToString.Trim)
            Linha &= pipe(Registro("NOME").ToString.Trim)
            Linha &= pipe(Registro("CNPJ").ToString.Trim)
            Linha &= pipe(Registro("UF").ToString.Trim)
            Linha &= pipe(Registro("IE").ToString.Trim)
            Linha &= pipe(Registro("COD_MUN").ToString.Trim)
            Linha &= pipe(Registro("IM").ToString.Trim)
            Linha &= pipe(Registro("SUFRAMA").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Five fields; the three amounts are copied as read, with no formatting.
    ''' </summary>
    Public Function R_0145(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0145"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_INC_TRIB").ToString.Trim)
            Linha &= pipe(RS("VL_REC_TOT").ToString.Trim)
            Linha &= pipe(RS("VL_REC_ATIV").ToString.Trim)
            Linha &= pipe(RS("VL_REC_DEMAIS_ATIV").ToString.Trim)
            Linha &= pipe(RS("INFO_COMPL").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_INC_TRIB").ToString.Trim)
            Linha &= pipe(Registro("VL_REC_TOT").ToString.Trim)
            Linha &= pipe(Registro("VL_REC_ATIV").ToString.Trim)
            Linha &= pipe(Registro("VL_REC_DEMAIS_ATIV").ToString.Trim)
            Linha &= pipe(Registro("INFO_COMPL").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' NOME, ENDERECO, COMPL and BAIRRO are upper-cased before trimming. Codes, numbers and
    ''' identifiers are written as read.
    ''' </summary>
    Public Function R_0150(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0150"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_PART").ToString.Trim)
            Linha &= pipe(RS("NOME").ToString.ToUpper.Trim)
            Linha &= pipe(RS("COD_PAIS").ToString.Trim)
            Linha &= pipe(RS("CNPJ").ToString.Trim)
            Linha &= pipe(RS("CPF").ToString.Trim)
            Linha &= pipe(RS("IE").ToString.Trim)
            Linha &= pipe(RS("COD_MUN").ToString.Trim)
            Linha &= pipe(RS("SUFRAMA").ToString.Trim)
            Linha &= pipe(RS("ENDERECO").ToString.ToUpper.Trim)
            Linha &= pipe(RS("NUM").ToString.Trim)
            Linha &= pipe(RS("COMPL").ToString.ToUpper.Trim)
            Linha &= pipe(RS("BAIRRO").ToString.ToUpper.Trim)
        Else
            Linha &= pipe(Registro("COD_PART").ToString.Trim)
            Linha &= pipe(Registro("NOME").ToString.ToUpper.Trim)
            Linha &= pipe(Registro("COD_PAIS").ToString.Trim)
            Linha &= pipe(Registro("CNPJ").ToString.Trim)
            Linha &= pipe(Registro("CPF").ToString.Trim)
            Linha &= pipe(Registro("IE").ToString.Trim)
            Linha &= pipe(Registro("COD_MUN").ToString.Trim)
            Linha &= pipe(Registro("SUFRAMA").ToString.Trim)
            Linha &= pipe(Registro("ENDERECO").ToString.ToUpper.Trim)
            Linha &= pipe(Registro("NUM").ToString.Trim)
            Linha &= pipe(Registro("COMPL").ToString.ToUpper.Trim)
            Linha &= pipe(Registro("BAIRRO").ToString.ToUpper.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two-field record: UNID and DESCR.
    ''' </summary>
    Public Function R_0190(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0190"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("UNID").ToString.Trim)
            Linha &= pipe(RS("DESCR").ToString.Trim)
        Else
            Linha &= pipe(Registro("UNID").ToString.Trim)
            Linha &= pipe(Registro("DESCR").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Item record with eleven fields. Two fields get defaults, and the description is cleaned so
    ''' it stays on one line and within one column.
    ''' </summary>
    Public Function R_0200(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0200"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_ITEM").ToString.Trim)
            ' A "|" in the description becomes a space before trimming, so it cannot split the
            ' field. Carriage returns, line feeds and tabs are then removed outright, so "A|B"
            ' followed by a line break becomes "A B". pipe trims once more afterwards.
            Linha &= pipe(RS("DESCR_ITEM").ToString.Replace("|", " ").Trim.Replace(Chr(13), "").Replace(Chr(10), "").Replace(Chr(9), ""))
            Linha &= pipe(RS("COD_BARRA").ToString.Trim)
            Linha &= pipe(RS("COD_ANT_ITEM").ToString.Trim)
            Linha &= pipe(RS("UNID_INV").ToString.Trim)
            ' An empty or blank TIPO_ITEM is written as "99"; any other value passes through
            ' trimmed.
            If RS("TIPO_ITEM").ToString.Trim = "" Then Linha &= pipe("99") Else Linha &= pipe(RS("TIPO_ITEM").ToString.Trim)
            Linha &= pipe(RS("COD_NCM").ToString.Trim)
            Linha &= pipe(RS("EX_IPI").ToString.Trim)
            Linha &= pipe(RS("COD_GEN").ToString.Trim)
            ' Val reads only the leading numeric part, so "0", "00", "" or text without leading
            ' digits give 0 and produce an empty field. A value such as "7.09" is nonzero and is
            ' written as its original text, not as the number Val returned.
            If Val(RS("COD_LST").ToString.Trim) <> 0 Then Linha &= pipe(RS("COD_LST").ToString.Trim) Else Linha &= pipe("")
            Linha &= pipe(RS("ALIQ_ICMS").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_ITEM").ToString.Trim)
            Linha &= pipe(Registro("DESCR_ITEM").ToString.Replace("|", " ").Trim.Replace(Chr(13), "").Replace(Chr(10), "").Replace(Chr(9), ""))
            Linha &= pipe(Registro("COD_BARRA").ToString.Trim)
            Linha &= pipe(Registro("COD_ANT_ITEM").ToString.Trim)
            Linha &= pipe(Registro("UNID_INV").ToString.Trim)
            If Registro("TIPO_ITEM").ToString.Trim = "" Then Linha &= pipe("99") Else Linha &= pipe(Registro("TIPO_ITEM").ToString.Trim)
            Linha &= pipe(Registro("COD_NCM").ToString.Trim)
            Linha &= pipe(Registro("EX_IPI").ToString.Trim)
            Linha &= pipe(Registro("COD_GEN").ToString.Trim)
            If Val(Registro("COD_LST").ToString.Trim) <> 0 Then Linha &= pipe(Registro("COD_LST").ToString.Trim) Else Linha &= pipe("")
            Linha &= pipe(Registro("ALIQ_ICMS").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Five fields, with ddMMyyyy dates in positions three and five; the end date is read from the
    ''' DT_FIM column.
    ''' </summary>
    Public Function R_0205(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0205"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_ITEM").ToString.Trim)
            Linha &= pipe(RS("COD_ANT_ITEM").ToString.Trim)
            Linha &= pipe(Format(RS("DT_INI"), "ddMMyyyy"))
            Linha &= pipe(RS("DESCR_ANT_ITEM").ToString.Trim)
            Linha &= pipe(Format(RS("DT_FIM"), "ddMMyyyy"))
        Else
            Linha &= pipe(Registro("COD_ITEM").ToString.Trim)
            Linha &= pipe(Registro("COD_ANT_ITEM").ToString.Trim)
            Linha &= pipe(Format(Registro("DT_INI"), "ddMMyyyy"))
            Linha &= pipe(Registro("DESCR_ANT_ITEM").ToString.Trim)
            Linha &= pipe(Format(Registro("DT_FIM"), "ddMMyyyy"))
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two-field record: COD_ITEM and COD_COMB.
    ''' </summary>
    Public Function R_0206(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0206"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_ITEM").ToString.Trim)
            Linha &= pipe(RS("COD_COMB").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_ITEM").ToString.Trim)
            Linha &= pipe(Registro("COD_COMB").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Three-field record: COD_TAB, COD_GRU and MARCA_COM.
    ''' </summary>
    Public Function R_0208(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0208"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_TAB").ToString.Trim)
            Linha &= pipe(RS("COD_GRU").ToString.Trim)
            Linha &= pipe(RS("MARCA_COM").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_TAB").ToString.Trim)
            Linha &= pipe(Registro("COD_GRU").ToString.Trim)
            Linha &= pipe(Registro("MARCA_COM").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two-field record: COD_NAT and DESCR_NAT.
    ''' </summary>
    Public Function R_0400(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0400"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_NAT").ToString.Trim)
            Linha &= pipe(RS("DESCR_NAT").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_NAT").ToString.Trim)
            Linha &= pipe(Registro("DESCR_NAT").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two fields. Unlike R_0200, a "|" inside TXT is deleted rather than replaced by a space, so
    ''' "A|B" becomes "AB".
    ''' </summary>
    Public Function R_0450(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0450"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_INF").ToString.Trim)
            Linha &= pipe(RS("TXT").ToString.Trim.Replace("|", ""))
        Else
            Linha &= pipe(Registro("COD_INF").ToString.Trim)
            Linha &= pipe(Registro("TXT").ToString.Trim.Replace("|", ""))
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Eight fields, beginning with the change date in ddMMyyyy form.
    ''' </summary>
    Public Function R_0500(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0500"

        If (Not RS Is Nothing) Then
            Linha &= pipe(Format(RS("DT_ALT"), "ddMMyyyy"))
            Linha &= pipe(RS("COD_NAT_CC").ToString.Trim)
            Linha &= pipe(RS("IND_CTA").ToString.Trim)
            Linha &= pipe(RS("NIVEL").ToString.Trim)
            Linha &= pipe(RS("COD_CTA").ToString.Trim)
            Linha &= pipe(RS("NOME_CTA").ToString.Trim)
            Linha &= pipe(RS("COD_CTA_REF").ToString.Trim)
            Linha &= pipe(RS("CNPJ_EST").ToString.Trim)
        Else
            Linha &= pipe(Format(Registro("DT_ALT"), "ddMMyyyy"))
            Linha &= pipe(Registro("COD_NAT_CC").ToString.Trim)
            Linha &= pipe(Registro("IND_CTA").ToString.Trim)
            Linha &= pipe(Registro("NIVEL").ToString.Trim)
            Linha &= pipe(Registro("COD_CTA").ToString.Trim)
            Linha &= pipe(Registro("NOME_CTA").ToString.Trim)
            Linha &= pipe(Registro("COD_CTA_REF").ToString.Trim)
            Linha &= pipe(Registro("CNPJ_EST").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Three fields, beginning with the change date in ddMMyyyy form.
    ''' </summary>
    Public Function R_0600(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0600"

        If (Not RS Is Nothing) Then
            Linha &= pipe(Format(RS("DT_ALT"), "ddMMyyyy"))
            Linha &= pipe(RS("COD_CCUS").ToString.Trim)
            Linha &= pipe(RS("CCUS").ToString.Trim)
        Else
            Linha &= pipe(Format(Registro("DT_ALT"), "ddMMyyyy"))
            Linha &= pipe(Registro("COD_CCUS").ToString.Trim)
            Linha &= pipe(Registro("CCUS").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    Public Function R_0900(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0900"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("REC_TOTAL_BLOCO_A").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_A").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_BLOCO_C").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_C").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_BLOCO_D").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_D").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_BLOCO_F").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_F").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_BLOCO_I").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_I").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_BLOCO_1").ToString.Trim)
            Linha &= pipe(RS("REC_NRB_BLOCO_1").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_PERIODO").ToString.Trim)
            Linha &= pipe(RS("REC_TOTAL_NRB_PERIODO").ToString.Trim)
        Else
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_A").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_A").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_C").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_C").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_D").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_D").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_F").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_F").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_I").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_I").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_BLOCO_1").ToString.Trim)
            Linha &= pipe(Registro("REC_NRB_BLOCO_1").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_PERIODO").ToString.Trim)
            Linha &= pipe(Registro("REC_TOTAL_NRB_PERIODO").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' The line count comes ready-made from the source column and is not computed here; for
    ''' example, 25 gives "0990|25|".
    ''' </summary>
    Public Function R_0990(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "0990"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("QTD_LIN_0_FED").ToString.Trim)
        Else
            Linha &= pipe(Registro("QTD_LIN_0_FED").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Single-field record carrying IND_MOV.
    ''' </summary>
    Public Function A001(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "A001"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("IND_MOV").ToString.Trim)
        Else
            Linha &= pipe(Registro("IND_MOV").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Single-field record carrying CNPJ.
    ''' </summary>
    Public Function A010(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "A010"
        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("CNPJ").ToString.Trim)
        Else
            Linha &= pipe(Registro("CNPJ").ToString.Trim)
        End If
        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Twenty fields. COD_SIT decides whether COD_PART and the last thirteen fields are filled or
    ''' left empty.
    ''' </summary>
    Public Function A100(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "A100"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("IND_OPER").ToString.Trim)
            Linha &= pipe(RS("IND_EMIT").ToString.Trim)
            ' COD_SIT is normalized with Val and the "00" format before comparing, so "2" and "02"
            ' both count as "02". An empty code becomes "00" and takes the filled branch. For "02"
            ' or "03", the participant column is written empty.
            If (Format(Val(RS("COD_SIT").ToString.Trim), "00") <> "02" And Format(Val(RS("COD_SIT").ToString.Trim), "00") <> "03") Then
                Linha &= pipe(RS("COD_PART").ToString.Trim)
            Else
                Linha &= pipe("")
            End If
            ' The code itself is written as stored, not in its normalized form, so a source value
            ' of "2" appears as "2".
            Linha &= pipe(RS("COD_SIT").ToString.Trim)
            Linha &= pipe(RS("SER").ToString.Trim)
            Linha &= pipe(RS("SUB").ToString.Trim)
            Linha &= pipe(RS("NUM_DOC").ToString.Trim)
            ' Same test as above. In the filled branch, the two dates use ddMMyyyy and the amounts
            ' are copied as read.
            If (Format(Val(RS("COD_SIT").ToString.Trim), "00") <> "02" And Format(Val(RS("COD_SIT").ToString.Trim), "00") <> "03") Then
                Linha &= pipe(RS("CHV_NFSE").ToString.Trim)
                Linha &= pipe(Format(RS("DT_DOC"), "ddMMyyyy"))
                Linha &= pipe(Format(RS("DT_EXE_SERV"), "ddMMyyyy"))
                Linha &= pipe(RS("VL_DOC").ToString.Trim)
                Linha &= pipe(RS("IND_PGTO").ToString.Trim)
                Linha &= pipe(RS("VL_DESC").ToString.Trim)
                Linha &= pipe(RS("VL_BC_PIS").ToString.Trim)
                Linha &= pipe(RS("VL_PIS").ToString.Trim)
                Linha &= pipe(RS("VL_BC_COFINS").ToString.Trim)
                Linha &= pipe(RS("VL_COFINS").ToString.Trim)
                Linha &= pipe(RS("VL_PIS_RET").ToString.Trim)
                Linha &= pipe(RS("VL_COFINS_RET").ToString.Trim)
                Linha &= pipe(RS("VL_ISS").ToString.Trim)
            Else
                ' One empty field for each of the thirteen columns in the filled branch, so the
                ' line has twenty fields whichever branch runs. Adding a column above needs a
                ' matching empty pipe here and in the DataRow branch.
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
            End If
        Else
            ' Repeats the reader branch field for field, including both COD_SIT tests and the
            ' thirteen empty fields.
            Linha &= pipe(Registro("IND_OPER").ToString.Trim)
            Linha &= pipe(Registro("IND_EMIT").ToString.Trim)
            If (Format(Val(Registro("COD_SIT").ToString.Trim), "00") <> "02" And Format(Val(Registro("COD_SIT").ToString.Trim), "00") <> "03") Then
                Linha &= pipe(Registro("COD_PART").ToString.Trim)
            Else
                Linha &= pipe("")
            End If
            Linha &= pipe(Registro("COD_SIT").ToString.Trim)
            Linha &= pipe(Registro("SER").ToString.Trim)
            Linha &= pipe(Registro("SUB").ToString.Trim)
            Linha &= pipe(Registro("NUM_DOC").ToString.Trim)
            If (Format(Val(Registro("COD_SIT").ToString.Trim), "00") <> "02" And Format(Val(Registro("COD_SIT").ToString.Trim), "00") <> "03") Then
                Linha &= pipe(Registro("CHV_NFSE").ToString.Trim)
                Linha &= pipe(Format(Registro("DT_DOC"), "ddMMyyyy"))
                Linha &= pipe(Format(Registro("DT_EXE_SERV"), "ddMMyyyy"))
                Linha &= pipe(Registro("VL_DOC").ToString.Trim)
                Linha &= pipe(Registro("IND_PGTO").ToString.Trim)
                Linha &= pipe(Registro("VL_DESC").ToString.Trim)
                Linha &= pipe(Registro("VL_BC_PIS").ToString.Trim)
                Linha &= pipe(Registro("VL_PIS").ToString.Trim)
                Linha &= pipe(Registro("VL_BC_COFINS").ToString.Trim)
                Linha &= pipe(Registro("VL_COFINS").ToString.Trim)
                Linha &= pipe(Registro("VL_PIS_RET").ToString.Trim)
                Linha &= pipe(Registro("VL_COFINS_RET").ToString.Trim)
                Linha &= pipe(Registro("VL_ISS").ToString.Trim)
            Else
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
                Linha &= pipe("")
            End If
        End If

        Return Linha & "|"
    End Function

    ''' <summary>
    ''' Two-field record: COD_INF and TXT_COMPL, both only trimmed.
    ''' </summary>
    Public Function A110(ByRef Registro As DataRow, ByRef RS As OleDbDataReader) As String
        Dim Linha As String = "A110"

        If (Not RS Is Nothing) Then
            Linha &= pipe(RS("COD_INF").ToString.Trim)
            Linha &= pipe(RS("TXT_COMPL").ToString.Trim)
        Else
            Linha &= pipe(Registro("COD_INF").ToString.Trim)
            Linha &= pipe(Registro("TXT_COMPL").ToString.Trim)
        End If

        Return Linha & "|"
    End Function

End Class
