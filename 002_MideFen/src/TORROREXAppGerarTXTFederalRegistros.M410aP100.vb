' Builds one delimited text line per record code for the M and P blocks, with one public function
' for each code. Every function takes an OleDbDataReader and a DataRow. It reads from the reader
' when that is not Nothing and from the row otherwise. It trims the text of each column, passes it
' through pipe and appends it after the record code, then adds a closing "|". Two class-level
' values change the output: LimparCOD_CTA can blank the account-code field in several records, and
' CODVER decides whether M610 gets three extra fields. The caller chooses which function to call
' and in what order, and no state is kept between calls.
Imports MideFen.TORROREXAppFuncoes
Imports MideFen.TORROREXAppConvert

Partial Public Class TORROREXAppGerarTXTFederalRegistros

    ''' <summary>
    ''' Writes NAT_REC, VL_REC, COD_CTA and DESC_COMPL in that fixed order. Each value is its
    ''' ToString text, trimmed, with no numeric formatting, so a Decimal column appears in the
    ''' current culture's rendering. A DBNull column gives an empty field. A column name the source
    ''' lacks makes the indexer throw.
    ''' </summary>
    Public Function M410(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M410"
        ' A non-Nothing reader takes priority even when a row is also passed. No Read is called
        ' here, so the caller must already have positioned the reader on the wanted row. Neither
        ' parameter is reassigned, even though both are ByRef.
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("NAT_REC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_REC").ToString().Trim)
            ' When LimparCOD_CTA is "S", an empty field is still written, so DESC_COMPL stays in
            ' the fourth field position and the field count does not change.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If

            _STRING = _STRING & pipe(RS("DESC_COMPL").ToString().Trim)
        Else
            ' The row branch repeats the reader branch field for field. Any change to one branch
            ' has to be made in the other, or the two sources will produce different layouts for
            ' the same record.
            _STRING = _STRING & pipe(Registro("NAT_REC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_REC").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If

            _STRING = _STRING & pipe(Registro("DESC_COMPL").ToString().Trim)
        End If
        ' Appended once after the last field, giving every line its closing delimiter no matter
        ' which branch ran.
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Fourteen fields follow the record code. Four of them depend on IND_CRED_ORI, and one more
    ''' depends on the value of the quantity rate.
    ''' </summary>
    Public Function M500(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M500"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("COD_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("IND_CRED_ORI").ToString().Trim)
            ' The test compares trimmed text, so only exactly "1" matches; "01" does not. The four
            ' empty fields take the place of base, rate, quantity base and quantity rate, so
            ' VL_CRED stays at the same position in both cases.
            If RS("IND_CRED_ORI").ToString().Trim = "1" Then
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("VL_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(RS("ALIQ_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(RS("QUANT_BC_COFINS").ToString().Trim)
                ' Val accepts only a dot as the decimal mark and stops at the first character it
                ' cannot read, so the comma is swapped first. For example, "0,25" becomes "0.25"
                ' and gives 0.25; without the swap Val would read 0 and blank a real rate. An
                ' empty or DBNull column gives "", which Val turns into 0, so the field is written
                ' empty.
                If Val(RS("ALIQ_COFINS_QUANT").ToString().Trim.Replace(",", ".")) <> 0 Then
                    _STRING = _STRING & pipe(RS("ALIQ_COFINS_QUANT").ToString().Trim)
                Else
                    _STRING = _STRING & pipe("")
                End If
            End If

            ' These eight values are written whatever IND_CRED_ORI holds, straight from the source
            ' with no recalculation.
            _STRING = _STRING & pipe(RS("VL_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJUS_ACRES").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJUS_REDUC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CRED_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CRED_DISP").ToString().Trim)
            _STRING = _STRING & pipe(RS("IND_DESC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(RS("SLD_CRED").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("COD_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("IND_CRED_ORI").ToString().Trim)
            If Registro("IND_CRED_ORI").ToString().Trim = "1" Then
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("VL_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(Registro("ALIQ_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(Registro("QUANT_BC_COFINS").ToString().Trim)
                ' Uses the same comma-to-dot conversion and zero test as the reader branch, so
                ' both sources blank the quantity rate under the same condition.
                If Val(Registro("ALIQ_COFINS_QUANT").ToString().Trim.Replace(",", ".")) <> 0 Then
                    _STRING = _STRING & pipe(Registro("ALIQ_COFINS_QUANT").ToString().Trim)
                Else
                    _STRING = _STRING & pipe("")
                End If
            End If
            _STRING = _STRING & pipe(Registro("VL_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJUS_ACRES").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJUS_REDUC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CRED_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CRED_DISP").ToString().Trim)
            _STRING = _STRING & pipe(Registro("IND_DESC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("SLD_CRED").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Nine fields. Both quantity fields depend on a single test of the total quantity.
    ''' </summary>
    Public Function M505(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M505"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("NAT_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_COFINS_TOT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_COFINS_CUM").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_COFINS_NC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_COFINS").ToString().Trim)
            ' Only QUANT_BC_COFINS_TOT is tested, but both quantity fields follow its result. A
            ' total of "0,000" becomes "0.000", which Val reads as 0, and two empty fields are
            ' written even if QUANT_BC_COFINS holds a value.
            If Val(RS("QUANT_BC_COFINS_TOT").ToString().Trim.Replace(",", ".")) <> 0 Then
                _STRING = _STRING & pipe(RS("QUANT_BC_COFINS_TOT").ToString().Trim)
                _STRING = _STRING & pipe(RS("QUANT_BC_COFINS").ToString().Trim)
            Else
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            End If

            ' DESC_CRED is written after the quantity pair in both cases, so it is always the
            ' ninth field.
            _STRING = _STRING & pipe(RS("DESC_CRED").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("NAT_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_COFINS_TOT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_COFINS_CUM").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_COFINS_NC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_COFINS").ToString().Trim)

            If Val(Registro("QUANT_BC_COFINS_TOT").ToString().Trim.Replace(",", ".")) <> 0 Then
                _STRING = _STRING & pipe(Registro("QUANT_BC_COFINS_TOT").ToString().Trim)
                _STRING = _STRING & pipe(Registro("QUANT_BC_COFINS").ToString().Trim)

            Else
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            End If

            _STRING = _STRING & pipe(Registro("DESC_CRED").ToString().Trim)

        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Six fields, ending with a date.
    ''' </summary>
    Public Function M510(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M510"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("IND_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(RS("DESCR_AJ").ToString().Trim)
            ' Unlike the other fields, the date goes through Format with "ddMMyyyy". That gives
            ' eight digits, two for the day, two for the month and four for the year, with no
            ' separators. The value is not trimmed because it is not taken from ToString.
            _STRING = _STRING & pipe(Format(RS("DT_REF"), "ddMMyyyy"))
        Else
            _STRING = _STRING & pipe(Registro("IND_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DESCR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Eight fields with the same order and the same account-code rule as M625. The operation date
    ''' is formatted as eight digits.
    ''' </summary>
    Public Function M515(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M515"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("DET_VALOR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(RS("DET_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("DET_ALIQ").ToString().Trim)
            ' DT_OPER_AJ is formatted the same way as DT_REF in M510: day, month, four-digit year,
            ' with no separators.
            _STRING = _STRING & pipe(Format(RS("DT_OPER_AJ"), "ddMMyyyy"))
            _STRING = _STRING & pipe(RS("DESC_AJ").ToString().Trim)
            ' Blanking keeps COD_CTA in the seventh field slot, so INFO_COMPL is still the eighth.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(RS("INFO_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("DET_VALOR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DET_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DET_ALIQ").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_OPER_AJ"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Registro("DESC_AJ").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(Registro("INFO_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Twelve values copied through in order, with no checks, defaults or arithmetic. Any totals
    ''' must already be computed in the source, because nothing is summed or cross-checked here.
    ''' </summary>
    Public Function M600(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M600"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("VL_TOT_CONT_NC_PER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_CRED_DESC_ANT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_CONT_NC_DEV").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_RET_NC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_OUT_DED_NC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_NC_REC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_CONT_CUM_PER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_RET_CUM").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_OUT_DED_CUM").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_CUM_REC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_CONT_REC").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("VL_TOT_CONT_NC_PER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_CRED_DESC_ANT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_CONT_NC_DEV").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_RET_NC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_OUT_DED_NC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_NC_REC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_CONT_CUM_PER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_RET_CUM").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_OUT_DED_CUM").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_CUM_REC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_CONT_REC").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Three fields copied as trimmed text, in the order NUM_DOC-style field number, code and debit
    ''' value.
    ''' </summary>
    Public Function M605(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M605"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("NUM_CAMPO").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_REC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_DEBITO").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("NUM_CAMPO").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_REC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_DEBITO").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' This is the only record whose field count depends on CODVER. It also fills gaps with
    ''' defaults for a reader, but not for a row.
    ''' </summary>
    Public Function M610(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M610"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("COD_CONT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_REC_BRT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_CONT").ToString().Trim)
            ' CODVER is compared as a string, so the test is lexical: "005" and "006" pass, and
            ' "004" fails. With zero-padded three-digit codes, lexical order matches numeric
            ' order. When the test fails, the three fields are left out entirely, and the line is
            ' three fields shorter.
            If CODVER >= "005" Then
                ' An empty increase is written as the literal "0,00", with a comma as the decimal
                ' mark, rather than as an empty field.
                If RS("VL_AJUS_ACRES_BC_COFINS").ToString().Trim.Length = 0 Then
                    _STRING = _STRING & pipe("0,00")
                Else
                    _STRING = _STRING & pipe(RS("VL_AJUS_ACRES_BC_COFINS").ToString().Trim)
                End If
                ' The reduction gets the same "0,00" default as the increase when its trimmed text
                ' is empty.
                If RS("VL_AJUS_REDUC_BC_COFINS").ToString().Trim.Length = 0 Then
                    _STRING = _STRING & pipe("0,00")
                Else
                    _STRING = _STRING & pipe(RS("VL_AJUS_REDUC_BC_COFINS").ToString().Trim)
                End If
                ' An empty adjusted base falls back to VL_BC_CONT. For example, with VL_BC_CONT
                ' "1000,00" and all three adjustment columns empty, the fields are "0,00", "0,00",
                ' "1000,00".
                If RS("VL_BC_CONT_AJUS").ToString().Trim.Length = 0 Then
                    _STRING = _STRING & pipe(RS("VL_BC_CONT").ToString().Trim)
                Else
                    _STRING = _STRING & pipe(RS("VL_BC_CONT_AJUS").ToString().Trim)
                End If
            End If
            _STRING = _STRING & pipe(RS("ALIQ_COFINS").ToString().Trim)

            ' Both quantity fields depend on QUANT_BC_COFINS alone. A zero or empty quantity
            ' blanks ALIQ_COFINS_QUANT as well, even when that column has a value. The comma is
            ' swapped so that Val reads "2,5" as 2.5 and not 2.
            If Val(RS("QUANT_BC_COFINS").ToString().Trim.Replace(",", ".")) <> 0 Then
                _STRING = _STRING & pipe(RS("QUANT_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(RS("ALIQ_COFINS_QUANT").ToString().Trim)
            Else
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            End If

            ' These six values come after the optional quantity pair in both cases, so their
            ' positions depend only on the CODVER test.
            _STRING = _STRING & pipe(RS("VL_CONT_APUR").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJUS_ACRES").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJUS_REDUC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_DIFER_ANT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_PER").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("COD_CONT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_REC_BRT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_CONT").ToString().Trim)
            ' The row branch writes the three version-dependent columns as they are. It does not
            ' apply the "0,00" or VL_BC_CONT defaults used for a reader, so an empty column gives
            ' an empty field here.
            If CODVER >= "005" Then
                _STRING = _STRING & pipe(Registro("VL_AJUS_ACRES_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(Registro("VL_AJUS_REDUC_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(Registro("VL_BC_CONT_AJUS").ToString().Trim)
            End If

            _STRING = _STRING & pipe(Registro("ALIQ_COFINS").ToString().Trim)
            ' Same zero test as the reader branch, with the same comma-to-dot conversion before
            ' Val.
            If Val(Registro("QUANT_BC_COFINS").ToString().Trim.Replace(",", ".")) <> 0 Then
                _STRING = _STRING & pipe(Registro("QUANT_BC_COFINS").ToString().Trim)
                _STRING = _STRING & pipe(Registro("ALIQ_COFINS_QUANT").ToString().Trim)
            Else
                _STRING = _STRING & pipe("")
                _STRING = _STRING & pipe("")
            End If


            _STRING = _STRING & pipe(Registro("VL_CONT_APUR").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJUS_ACRES").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJUS_REDUC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_DIFER_ANT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_PER").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Five values copied through as trimmed text, with no checks or defaults.
    ''' </summary>
    Public Function M611(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M611"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("IND_TIP_COOP").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_CONT_ANT_EXC_COOP").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_EXC_COOP_GER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_EXC_ESP_COOP").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_CONT").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("IND_TIP_COOP").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_CONT_ANT_EXC_COOP").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_EXC_COOP_GER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_EXC_ESP_COOP").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_CONT").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' COD_CTA is always written here because LimparCOD_CTA is not consulted, unlike in M515 and
    ''' M625. CaixaEntrada fills the slot between COD_CTA and INFO_COMPL.
    ''' </summary>
    Public Function M615(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M615"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("IND_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(RS("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(RS("DESCR_AJ_BC").ToString().Trim)
            ' Same eight-digit day-month-year formatting as the other DT_REF fields.
            _STRING = _STRING & pipe(Format(RS("DT_REF"), "ddMMyyyy"))
            _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            _STRING = _STRING & pipe(RS("CaixaEntrada").ToString().Trim)
            _STRING = _STRING & pipe(RS("INFO_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("IND_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DESCR_AJ_BC").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            _STRING = _STRING & pipe(Registro("CaixaEntrada").ToString().Trim)
            _STRING = _STRING & pipe(Registro("INFO_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Same field set, order and date handling as M510. Only the record code written first is
    ''' different.
    ''' </summary>
    Public Function M620(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M620"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("IND_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(RS("DESCR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Format(RS("DT_REF"), "ddMMyyyy"))
        Else
            _STRING = _STRING & pipe(Registro("IND_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("NUM_DOC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DESCR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_REF"), "ddMMyyyy"))
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Same field order, date formatting and COD_CTA blanking as M515. Only the record code is
    ''' different.
    ''' </summary>
    Public Function M625(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M625"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("DET_VALOR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(RS("DET_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(RS("DET_ALIQ").ToString().Trim)
            _STRING = _STRING & pipe(Format(RS("DT_OPER_AJ"), "ddMMyyyy"))
            _STRING = _STRING & pipe(RS("DESC_AJ").ToString().Trim)
            ' As in M515, blanking leaves an empty seventh field, so INFO_COMPL does not shift
            ' position.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(RS("INFO_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("DET_VALOR_AJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DET_BC_CRED").ToString().Trim)
            _STRING = _STRING & pipe(Registro("DET_ALIQ").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_OPER_AJ"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Registro("DESC_AJ").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(Registro("INFO_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Six fields. CNPJ is written as its trimmed text, with no padding, masking or digit checks.
    ''' </summary>
    Public Function M630(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M630"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("CNPJ").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_VEND").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_NAO_RECEB").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_DIF").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CRED_DIF").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_CRED").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("CNPJ").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_VEND").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_NAO_RECEB").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_DIF").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CRED_DIF").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_CRED").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Seven fields. PER_APUR is written as trimmed text as it is stored, while DT_RECEB goes
    ''' through Format as an eight-digit date, so the two are handled differently.
    ''' </summary>
    Public Function M700(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M700"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("COD_CONT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_APUR_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(RS("NAT_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CRED_DESC_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_DIFER_ANT").ToString().Trim)
            _STRING = _STRING & pipe(RS("PER_APUR").ToString().Trim)
            ' DT_RECEB gets the same "ddMMyyyy" treatment as the other date fields in this class.
            _STRING = _STRING & pipe(Format(RS("DT_RECEB"), "ddMMyyyy"))
        Else
            _STRING = _STRING & pipe(Registro("COD_CONT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_APUR_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("NAT_CRED_DESC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CRED_DESC_DIFER").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_DIFER_ANT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("PER_APUR").ToString().Trim)
            _STRING = _STRING & pipe(Format(Registro("DT_RECEB"), "ddMMyyyy"))
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Four fields with the same shape as M410, except that CST_COFINS and VL_TOT_REC take the
    ''' first two positions.
    ''' </summary>
    Public Function M800(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M800"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_TOT_REC").ToString().Trim)
            ' The empty field keeps DESC_COMPL in the fourth position when account codes are being
            ' cleared.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(RS("DESC_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("CST_COFINS").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_TOT_REC").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(Registro("DESC_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Same columns, order and COD_CTA rule as M410. Only the record code is different.
    ''' </summary>
    Public Function M810(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M810"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("NAT_REC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_REC").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(RS("DESC_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("NAT_REC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_REC").ToString().Trim)
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(Registro("DESC_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' QTD_LIN_M is taken from the source and not counted here. The block's line total must already
    ''' be computed before this function runs.
    ''' </summary>
    Public Function M990(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "M990"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("QTD_LIN_M").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("QTD_LIN_M").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    '''''''''''''''''' Bloco P '''''''''''''''''''''''''''''''''''
    Public Function P001(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        ' A single indicator field, copied as trimmed text with no check on its value.
        Dim _STRING As String
        _STRING = "P001"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("IND_MOV").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("IND_MOV").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' A single identifier field, written as trimmed text with no formatting.
    ''' </summary>
    Public Function P010(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "P010"
        If Not RS Is Nothing Then
            _STRING = _STRING & pipe(RS("CNPJ").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Registro("CNPJ").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function
    ''' <summary>
    ''' Eleven fields, starting with two dates. Only the account code can be blanked.
    ''' </summary>
    Public Function P100(ByRef Registro As DataRow, ByRef RS As OleDb.OleDbDataReader) As String
        Dim _STRING As String
        _STRING = "P100"
        If Not RS Is Nothing Then
            ' Both period dates go through Format as eight digits, day then month then four-digit
            ' year. The other fields are plain trimmed text.
            _STRING = _STRING & pipe(Format(RS("DT_INI"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Format(RS("DT_FIN"), "ddMMyyyy"))
            _STRING = _STRING & pipe(RS("VL_REC_TOT_EST").ToString().Trim)
            _STRING = _STRING & pipe(RS("COD_ATIV_ECON").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_REC_ATIV_ESTAB").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_EXC").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_BC_CONT").ToString().Trim)
            _STRING = _STRING & pipe(RS("ALIQ_CONT").ToString().Trim)
            _STRING = _STRING & pipe(RS("VL_CONT_APU").ToString().Trim)
            ' Blanking keeps INFO_COMPL as the eleventh field, so the field count stays the same
            ' whatever LimparCOD_CTA holds.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(RS("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(RS("INFO_COMPL").ToString().Trim)
        Else
            _STRING = _STRING & pipe(Format(Registro("DT_INI"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Format(Registro("DT_FIN"), "ddMMyyyy"))
            _STRING = _STRING & pipe(Registro("VL_REC_TOT_EST").ToString().Trim)
            _STRING = _STRING & pipe(Registro("COD_ATIV_ECON").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_REC_ATIV_ESTAB").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_EXC").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_BC_CONT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("ALIQ_CONT").ToString().Trim)
            _STRING = _STRING & pipe(Registro("VL_CONT_APU").ToString().Trim)
            ' The row branch applies the same blanking rule, so both sources produce identical
            ' layouts for this record.
            If LimparCOD_CTA = "S" Then
                _STRING = _STRING & pipe("")
            Else
                _STRING = _STRING & pipe(Registro("COD_CTA").ToString().Trim)
            End If
            _STRING = _STRING & pipe(Registro("INFO_COMPL").ToString().Trim)
        End If
        _STRING = _STRING & "|"
        Return _STRING
    End Function

End Class
