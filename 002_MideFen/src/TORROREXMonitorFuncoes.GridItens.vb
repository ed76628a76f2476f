Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' Sets widths, alignment, format and editability for the item grid's columns, then grid-wide
    ''' behaviour. Every column named outside a Columns.Contains check must already exist in the
    ''' grid. If one is missing, the method stops with an exception partway through, leaving earlier
    ''' columns styled and later ones untouched. Only properties of the passed grid change; the
    ''' reference itself is never reassigned.
    ''' </summary>
    Public Sub FormataDataGridItens(ByRef DataGridItens As DataGridView, ByVal TipoEntrada As Boolean, ByVal MySettingsOptanteSimplesNacional As String, ByVal Origem As String)

        ' formatando GRID ITENS

        DataGridItens.Columns("TipoItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Widths are in pixels. Users can still resize columns afterwards, because
        ' AllowUserToResizeColumns is set to True below.
        DataGridItens.Columns("TipoItem").Width = 75
        ' An empty format string means the column applies no format pattern of its own. Numbers
        ' and text display as converted by default, so no fixed number of decimal places is
        ' imposed here. The same holds for every column below.
        DataGridItens.Columns("TipoItem").DefaultCellStyle.Format = ""
        ' TipoEntrada, Origem and MySettingsOptanteSimplesNacional affect only a few columns near
        ' the end. Up to DadosDI, every column is styled the same way whatever is passed, except
        ' the two SimplesNac credit columns, whose editability is decided later. Headers are
        ' centered here as almost everywhere; only Qtde has a different header alignment.
        DataGridItens.Columns("TipoItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' ReadOnly is set explicitly in both directions throughout. Calling the method again on
        ' the same grid therefore restores each column's editability, even if other code changed
        ' it between calls. TipoItem always ends up editable at column level.
        DataGridItens.Columns("TipoItem").ReadOnly = False

        ' CodigoProduto and EAN share the same 100-pixel, left-aligned, editable layout. They look
        ' alike side by side, and changing one leaves the other untouched.
        DataGridItens.Columns("CodigoProduto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Each call assigns Width again. Any width a user dragged between calls is overwritten by
        ' these fixed values.
        DataGridItens.Columns("CodigoProduto").Width = 100
        DataGridItens.Columns("CodigoProduto").DefaultCellStyle.Format = ""
        DataGridItens.Columns("CodigoProduto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("CodigoProduto").ReadOnly = False

        DataGridItens.Columns("EAN").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("EAN").Width = 100
        DataGridItens.Columns("EAN").DefaultCellStyle.Format = ""
        DataGridItens.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("EAN").ReadOnly = False

        DataGridItens.Columns("NCM").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' At 60 pixels, NCM is one of the narrower text columns. With wrapping turned off at the
        ' end, content wider than the column is cut off rather than moved to a second line.
        DataGridItens.Columns("NCM").Width = 60
        DataGridItens.Columns("NCM").DefaultCellStyle.Format = ""
        ' NCM is never given a ReadOnly value here, unlike most columns, so its editability is
        ' whatever the grid already had for it.
        DataGridItens.Columns("NCM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Descricao gets 250 pixels, the same as Descricao2, DadosDI, DadosMedicamento and both
        ' ObsLivre columns. Only Tributacao, TributacaoPIS, TributacaoCOFINS and infAdProd are set
        ' wider than this.
        DataGridItens.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("Descricao").Width = 250
        DataGridItens.Columns("Descricao").DefaultCellStyle.Format = ""
        DataGridItens.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("Descricao").ReadOnly = False

        ' Unidade is left-aligned and editable like the text columns before it. Its 67-pixel width
        ' is used by no other column in this method.
        DataGridItens.Columns("Unidade").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("Unidade").Width = 67
        DataGridItens.Columns("Unidade").DefaultCellStyle.Format = ""
        DataGridItens.Columns("Unidade").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("Unidade").ReadOnly = False

        ' Unlike the other columns, Qtde has a right-aligned header, so the header lines up with
        ' its right-aligned values.
        DataGridItens.Columns("Qtde").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Qtde, ValUni and ValTot all show their values right-aligned. Users see three
        ' right-aligned value columns in a row, with ValTot as the only locked one of the three.
        DataGridItens.Columns("Qtde").Width = 70
        DataGridItens.Columns("Qtde").DefaultCellStyle.Format = ""
        DataGridItens.Columns("Qtde").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("Qtde").ReadOnly = False


        ' ValUni keeps a centered header even though its values are right-aligned. Only Qtde had
        ' its header moved to the right, so changing one header's alignment does not change the
        ' other.
        DataGridItens.Columns("ValUni").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValUni").Width = 95
        DataGridItens.Columns("ValUni").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValUni").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValUni").ReadOnly = False

        DataGridItens.Columns("ValTot").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' ValTot is given 90 pixels while ValUni gets 95. Each width is an independent literal, so
        ' resizing one column here never affects its neighbours.
        DataGridItens.Columns("ValTot").Width = 90
        DataGridItens.Columns("ValTot").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValTot").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Qtde and ValUni stay editable while ValTot is locked, so a user cannot type a total
        ' directly. Any value in this column has to be set by code or come from the data source.
        DataGridItens.Columns("ValTot").ReadOnly = True

        ' CFOPItem is only 40 pixels wide. Users can still drag it wider because column resizing
        ' is allowed at the end, but the next call sets it back to 40.
        DataGridItens.Columns("CFOPItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("CFOPItem").Width = 40
        DataGridItens.Columns("CFOPItem").DefaultCellStyle.Format = ""
        DataGridItens.Columns("CFOPItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("CFOPItem").ReadOnly = False

        ' OrigemMercadoria and Tributacao are wide, left-aligned and editable. Their widths of 230
        ' and 265 are set here and by nothing else in the method.
        DataGridItens.Columns("OrigemMercadoria").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("OrigemMercadoria").Width = 230
        DataGridItens.Columns("OrigemMercadoria").DefaultCellStyle.Format = ""
        DataGridItens.Columns("OrigemMercadoria").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("OrigemMercadoria").ReadOnly = False

        DataGridItens.Columns("Tributacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("Tributacao").Width = 265
        DataGridItens.Columns("Tributacao").DefaultCellStyle.Format = ""
        DataGridItens.Columns("Tributacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("Tributacao").ReadOnly = False

        ' Descricao2 may be absent from the grid, so it is styled only when present. The same
        ' guard pattern is used for the other optional columns below.
        If DataGridItens.Columns.Contains("Descricao2") = True Then

            ' Inside the guard, Descricao2 gets the same width, alignment and editability as
            ' Descricao, so the two columns match when both are present. If Descricao2 is absent,
            ' the method simply moves on.
            DataGridItens.Columns("Descricao2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Descricao2").Width = 250
            DataGridItens.Columns("Descricao2").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Descricao2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("Descricao2").ReadOnly = False

        End If

        ' BaseCalculoICMS is left-aligned and editable, whereas ValorBaseICMS further down is
        ' right-aligned and locked. The two are configured independently despite their similar
        ' names.
        DataGridItens.Columns("BaseCalculoICMS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("BaseCalculoICMS").Width = 197
        DataGridItens.Columns("BaseCalculoICMS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("BaseCalculoICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("BaseCalculoICMS").ReadOnly = False

        ' ICMS starts a run of six editable, right-aligned columns: ICMS, CEST, AliqIVA, ICMSSubs,
        ' ReducaoBaseICMS and ReducaoBaseICMSSubs. All are 54 pixels wide except ICMS at 52.
        DataGridItens.Columns("ICMS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ICMS").Width = 52
        DataGridItens.Columns("ICMS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ICMS").ReadOnly = False

        DataGridItens.Columns("CEST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("CEST").Width = 54
        DataGridItens.Columns("CEST").DefaultCellStyle.Format = ""
        DataGridItens.Columns("CEST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("CEST").ReadOnly = False

        ' AliqIVA stays editable here. Unlike the two SimplesNac credit columns, nothing later in
        ' the method changes its ReadOnly value, so the setting parameter has no effect on it.
        DataGridItens.Columns("AliqIVA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("AliqIVA").Width = 54
        DataGridItens.Columns("AliqIVA").DefaultCellStyle.Format = ""
        DataGridItens.Columns("AliqIVA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("AliqIVA").ReadOnly = False

        DataGridItens.Columns("ICMSSubs").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ICMSSubs").Width = 54
        DataGridItens.Columns("ICMSSubs").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ICMSSubs").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ICMSSubs").ReadOnly = False

        DataGridItens.Columns("ReducaoBaseICMS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ReducaoBaseICMS").Width = 54
        DataGridItens.Columns("ReducaoBaseICMS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ReducaoBaseICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ReducaoBaseICMS").ReadOnly = False

        ' ReducaoBaseICMSSubs is the last editable column of this run. From ValorBaseICMS onward,
        ' the right-aligned ICMS columns are locked.
        DataGridItens.Columns("ReducaoBaseICMSSubs").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ReducaoBaseICMSSubs").Width = 54
        DataGridItens.Columns("ReducaoBaseICMSSubs").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ReducaoBaseICMSSubs").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ReducaoBaseICMSSubs").ReadOnly = False

        DataGridItens.Columns("ValorBaseICMS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorBaseICMS").Width = 86
        DataGridItens.Columns("ValorBaseICMS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorBaseICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Locked against user edits, like the other ICMS value columns below. Code can still write
        ' to these cells.
        DataGridItens.Columns("ValorBaseICMS").ReadOnly = True

        ' ValorICMS and ValorICMSSubs are 82 pixels wide, and the two base columns are 86. Each
        ' base column therefore comes out slightly wider than the value column beside it.
        DataGridItens.Columns("ValorICMS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorICMS").Width = 82
        DataGridItens.Columns("ValorICMS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorICMS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorICMS").ReadOnly = True

        DataGridItens.Columns("ValorBaseICMSSubs").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorBaseICMSSubs").Width = 86
        DataGridItens.Columns("ValorBaseICMSSubs").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorBaseICMSSubs").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorBaseICMSSubs").ReadOnly = True

        DataGridItens.Columns("ValorICMSSubs").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorICMSSubs").Width = 82
        DataGridItens.Columns("ValorICMSSubs").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorICMSSubs").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorICMSSubs").ReadOnly = True

        ' Locked by default. It is unlocked further down depending on
        ' MySettingsOptanteSimplesNacional, so this line and that check work as a pair.
        DataGridItens.Columns("AliqCredICMSSimplesNac").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("AliqCredICMSSimplesNac").Width = 95
        DataGridItens.Columns("AliqCredICMSSimplesNac").DefaultCellStyle.Format = ""
        DataGridItens.Columns("AliqCredICMSSimplesNac").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' This must run before the MySettingsOptanteSimplesNacional check, which may unlock the
        ' column again.
        DataGridItens.Columns("AliqCredICMSSimplesNac").ReadOnly = True

        ' ValorCredICMSSimplesNac is locked here and unlocked together with AliqCredICMSSimplesNac
        ' by the same later check. Both therefore end every call with the same ReadOnly value.
        DataGridItens.Columns("ValorCredICMSSimplesNac").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorCredICMSSimplesNac").Width = 82
        DataGridItens.Columns("ValorCredICMSSimplesNac").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorCredICMSSimplesNac").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorCredICMSSimplesNac").ReadOnly = True

        ' Only vBCUFDest is tested, but all eight columns in this block are styled together.
        ' Whenever vBCUFDest is present, the other seven must be present as well, or the method
        ' fails inside this block.
        If DataGridItens.Columns.Contains("vBCUFDest") = True Then

            ' No later line in the method unlocks any of these eight columns. The p-prefixed
            ' columns in this block get 95 pixels and the v-prefixed ones 82.
            DataGridItens.Columns("vBCUFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("vBCUFDest").Width = 82
            DataGridItens.Columns("vBCUFDest").DefaultCellStyle.Format = ""
            DataGridItens.Columns("vBCUFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("vBCUFDest").ReadOnly = True

            ' pFCPUFDest through pICMSInterPart are four consecutive 95-pixel columns. A
            ' maintainer adjusting one width here should check whether the others are meant to
            ' match, since each is a separate literal.
            DataGridItens.Columns("pFCPUFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("pFCPUFDest").Width = 95
            DataGridItens.Columns("pFCPUFDest").DefaultCellStyle.Format = ""
            DataGridItens.Columns("pFCPUFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("pFCPUFDest").ReadOnly = True

            DataGridItens.Columns("pICMSUFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("pICMSUFDest").Width = 95
            DataGridItens.Columns("pICMSUFDest").DefaultCellStyle.Format = ""
            DataGridItens.Columns("pICMSUFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("pICMSUFDest").ReadOnly = True

            DataGridItens.Columns("pICMSInter").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("pICMSInter").Width = 95
            DataGridItens.Columns("pICMSInter").DefaultCellStyle.Format = ""
            DataGridItens.Columns("pICMSInter").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("pICMSInter").ReadOnly = True

            DataGridItens.Columns("pICMSInterPart").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("pICMSInterPart").Width = 95
            DataGridItens.Columns("pICMSInterPart").DefaultCellStyle.Format = ""
            DataGridItens.Columns("pICMSInterPart").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("pICMSInterPart").ReadOnly = True

            DataGridItens.Columns("vFCPUFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("vFCPUFDest").Width = 82
            DataGridItens.Columns("vFCPUFDest").DefaultCellStyle.Format = ""
            DataGridItens.Columns("vFCPUFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("vFCPUFDest").ReadOnly = True

            DataGridItens.Columns("vICMSUFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("vICMSUFDest").Width = 82
            DataGridItens.Columns("vICMSUFDest").DefaultCellStyle.Format = ""
            DataGridItens.Columns("vICMSUFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("vICMSUFDest").ReadOnly = True

            DataGridItens.Columns("vICMSUFRemet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("vICMSUFRemet").Width = 82
            DataGridItens.Columns("vICMSUFRemet").DefaultCellStyle.Format = ""
            DataGridItens.Columns("vICMSUFRemet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("vICMSUFRemet").ReadOnly = True

        End If


        ' From here through vICMSSubstituto, the columns are read-only and right-aligned.
        DataGridItens.Columns("pRedBCEfet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' These seven columns are each 80 pixels. Unlike the vBCUFDest block, they are styled
        ' without a Contains guard, so every grid passed in must have all of them or the method
        ' stops here.
        DataGridItens.Columns("pRedBCEfet").Width = 80
        DataGridItens.Columns("pRedBCEfet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("pRedBCEfet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("pRedBCEfet").ReadOnly = True

        DataGridItens.Columns("vBCEfet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("vBCEfet").Width = 80
        DataGridItens.Columns("vBCEfet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("vBCEfet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("vBCEfet").ReadOnly = True

        DataGridItens.Columns("pICMSEfet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("pICMSEfet").Width = 80
        DataGridItens.Columns("pICMSEfet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("pICMSEfet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("pICMSEfet").ReadOnly = True

        DataGridItens.Columns("vICMSEfet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("vICMSEfet").Width = 80
        DataGridItens.Columns("vICMSEfet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("vICMSEfet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("vICMSEfet").ReadOnly = True

        ' vBCSTRet and vICMSSTRet follow the same locked, right-aligned, 80-pixel layout as the
        ' Efet columns just above. Nothing later in the method reconfigures them.
        DataGridItens.Columns("vBCSTRet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("vBCSTRet").Width = 80
        DataGridItens.Columns("vBCSTRet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("vBCSTRet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("vBCSTRet").ReadOnly = True

        DataGridItens.Columns("vICMSSTRet").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("vICMSSTRet").Width = 80
        DataGridItens.Columns("vICMSSTRet").DefaultCellStyle.Format = ""
        DataGridItens.Columns("vICMSSTRet").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("vICMSSTRet").ReadOnly = True

        DataGridItens.Columns("vICMSSubstituto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("vICMSSubstituto").Width = 80
        DataGridItens.Columns("vICMSSubstituto").DefaultCellStyle.Format = ""
        DataGridItens.Columns("vICMSSubstituto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("vICMSSubstituto").ReadOnly = True

        ' TributacaoIPI, IPI and ValorIPI form a trio: a wide, left-aligned editable column, a
        ' narrow editable column beside it and a locked value column. The PIS and COFINS groups
        ' below repeat this pattern.
        DataGridItens.Columns("TributacaoIPI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("TributacaoIPI").Width = 190
        DataGridItens.Columns("TributacaoIPI").DefaultCellStyle.Format = ""
        DataGridItens.Columns("TributacaoIPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("TributacaoIPI").ReadOnly = False

        DataGridItens.Columns("IPI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' IPI is 38 pixels, the same as ISS. These are the two narrowest columns in the method,
        ' narrower even than CFOPItem at 40.
        DataGridItens.Columns("IPI").Width = 38
        DataGridItens.Columns("IPI").DefaultCellStyle.Format = ""
        DataGridItens.Columns("IPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("IPI").ReadOnly = False

        ' ValorIPI is locked while IPI beside it stays editable. Users can change the editable
        ' columns, but anything shown here comes from code or the data source.
        DataGridItens.Columns("ValorIPI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorIPI").Width = 70
        DataGridItens.Columns("ValorIPI").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorIPI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorIPI").ReadOnly = True


        ' The PIS and COFINS groups share identical settings: 355 pixels for the left-aligned
        ' editable Tributacao column, 65 for the editable column beside it and 80 for the locked
        ' Valor column.
        DataGridItens.Columns("TributacaoPIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("TributacaoPIS").Width = 355
        DataGridItens.Columns("TributacaoPIS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("TributacaoPIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("TributacaoPIS").ReadOnly = False

        DataGridItens.Columns("PIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("PIS").Width = 65
        DataGridItens.Columns("PIS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("PIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("PIS").ReadOnly = False

        DataGridItens.Columns("ValorPIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorPIS").Width = 80
        DataGridItens.Columns("ValorPIS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorPIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorPIS").ReadOnly = True


        DataGridItens.Columns("TributacaoCOFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("TributacaoCOFINS").Width = 355
        DataGridItens.Columns("TributacaoCOFINS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("TributacaoCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("TributacaoCOFINS").ReadOnly = False

        DataGridItens.Columns("COFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("COFINS").Width = 65
        DataGridItens.Columns("COFINS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("COFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("COFINS").ReadOnly = False

        DataGridItens.Columns("ValorCOFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorCOFINS").Width = 80
        DataGridItens.Columns("ValorCOFINS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorCOFINS").ReadOnly = True

        ' ISS and ValorISS follow the same split: the 38-pixel ISS column is editable and the
        ' 80-pixel ValorISS column is locked.
        DataGridItens.Columns("ISS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ISS").Width = 38
        DataGridItens.Columns("ISS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ISS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ISS").ReadOnly = False

        DataGridItens.Columns("ValorISS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorISS").Width = 80
        DataGridItens.Columns("ValorISS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorISS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorISS").ReadOnly = True

        ' SitTribISSQN is 95 pixels wide and left-aligned. It is one of only two columns, with
        ' NCM, whose ReadOnly value this method never sets.
        DataGridItens.Columns("SitTribISSQN").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("SitTribISSQN").Width = 95
        DataGridItens.Columns("SitTribISSQN").DefaultCellStyle.Format = ""
        ' SitTribISSQN also has no ReadOnly line, so it keeps its existing editability.
        DataGridItens.Columns("SitTribISSQN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' CodigoServicoISS is left-aligned and editable at 56 pixels, so it behaves like the other
        ' text columns rather than the right-aligned ISS value columns around it.
        DataGridItens.Columns("CodigoServicoISS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("CodigoServicoISS").Width = 56
        DataGridItens.Columns("CodigoServicoISS").DefaultCellStyle.Format = ""
        DataGridItens.Columns("CodigoServicoISS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("CodigoServicoISS").ReadOnly = False

        ' RateioOutras is locked and right-aligned. Users cannot enter or change its value in the
        ' grid.
        DataGridItens.Columns("RateioOutras").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("RateioOutras").Width = 80
        DataGridItens.Columns("RateioOutras").DefaultCellStyle.Format = ""
        DataGridItens.Columns("RateioOutras").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("RateioOutras").ReadOnly = True

        ' ValorBaseII, ValorDespAdu, ValorII and ValorIOFII are editable even though their names
        ' start with Valor. Most other Valor columns here are locked, so the name alone does not
        ' tell whether users can type into a column.
        DataGridItens.Columns("ValorBaseII").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorBaseII").Width = 80
        DataGridItens.Columns("ValorBaseII").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorBaseII").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorBaseII").ReadOnly = False

        DataGridItens.Columns("ValorDespAdu").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorDespAdu").Width = 80
        DataGridItens.Columns("ValorDespAdu").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorDespAdu").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorDespAdu").ReadOnly = False

        DataGridItens.Columns("ValorII").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorII").Width = 80
        DataGridItens.Columns("ValorII").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorII").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorII").ReadOnly = False

        DataGridItens.Columns("ValorIOFII").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorIOFII").Width = 80
        DataGridItens.Columns("ValorIOFII").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorIOFII").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorIOFII").ReadOnly = False

        ' At 500 pixels, infAdProd is the widest column configured here. It stays left-aligned and
        ' editable, and text longer than the width is still cut off because wrapping is off.
        DataGridItens.Columns("infAdProd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("infAdProd").Width = 500
        DataGridItens.Columns("infAdProd").DefaultCellStyle.Format = ""
        DataGridItens.Columns("infAdProd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("infAdProd").ReadOnly = False

        ' ValorFreteItem, ValorSeguroItem and ValorOutrasItem are locked, while DescontoItem after
        ' them is editable. Among these four per-item amounts, only the discount can be typed by
        ' users.
        DataGridItens.Columns("ValorFreteItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorFreteItem").Width = 80
        DataGridItens.Columns("ValorFreteItem").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorFreteItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorFreteItem").ReadOnly = True

        DataGridItens.Columns("ValorSeguroItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorSeguroItem").Width = 80
        DataGridItens.Columns("ValorSeguroItem").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorSeguroItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorSeguroItem").ReadOnly = True

        DataGridItens.Columns("ValorOutrasItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ValorOutrasItem").Width = 80
        DataGridItens.Columns("ValorOutrasItem").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ValorOutrasItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("ValorOutrasItem").ReadOnly = True

        ' DescontoItem uses the same 80-pixel, right-aligned layout as the three locked columns
        ' before it. Only its ReadOnly value differs.
        DataGridItens.Columns("DescontoItem").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("DescontoItem").Width = 80
        DataGridItens.Columns("DescontoItem").DefaultCellStyle.Format = ""
        DataGridItens.Columns("DescontoItem").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("DescontoItem").ReadOnly = False

        ' DadosDI is locked and right-aligned at 250 pixels, and all of this runs before the
        ' Origem check. The styling therefore applies whether or not the column ends up visible.
        DataGridItens.Columns("DadosDI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("DadosDI").Width = 250
        DataGridItens.Columns("DadosDI").DefaultCellStyle.Format = ""
        DataGridItens.Columns("DadosDI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("DadosDI").ReadOnly = True

        ' Only "C" and "G" change the visibility of DadosDI. Any other Origem, including empty,
        ' leaves the column as it already was, so a previous call or the grid's default decides.
        If Origem = "C" Then
            ' Hiding keeps the column in the collection, so it can still be looked up by name and
            ' its cells still hold data. The width and ReadOnly values set just above remain in
            ' effect if it is shown again.
            DataGridItens.Columns("DadosDI").Visible = False
        ElseIf Origem = "G" Then
            ' With Origem "G" the column is made visible each time. This undoes an earlier call
            ' that hid it with "C".
            DataGridItens.Columns("DadosDI").Visible = True
        End If

        ' xPed is left-aligned and nItemPed is right-aligned. Both are editable and 80 pixels
        ' wide, so they differ only in how their values line up.
        DataGridItens.Columns("xPed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("xPed").Width = 80
        DataGridItens.Columns("xPed").DefaultCellStyle.Format = ""
        DataGridItens.Columns("xPed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("xPed").ReadOnly = False

        DataGridItens.Columns("nItemPed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("nItemPed").Width = 80
        DataGridItens.Columns("nItemPed").DefaultCellStyle.Format = ""
        DataGridItens.Columns("nItemPed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridItens.Columns("nItemPed").ReadOnly = False

        ' FCI is editable and left-aligned at 240 pixels. It is one of the wider columns, although
        ' it is not guarded by Contains.
        DataGridItens.Columns("FCI").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("FCI").Width = 240
        DataGridItens.Columns("FCI").DefaultCellStyle.Format = ""
        DataGridItens.Columns("FCI").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridItens.Columns("FCI").ReadOnly = False

        ' Styled and editable only for incoming invoices (TipoEntrada True). For other invoices it
        ' is hidden rather than removed, so its data stays in the row.
        If DataGridItens.Columns.Contains("CodigoProdutoEfetivado") = True Then
            ' When TipoEntrada is True, this branch styles the column but never sets Visible back
            ' to True. A column hidden by an earlier call with TipoEntrada False therefore stays
            ' hidden on a later call with True.
            If TipoEntrada = True Then

                ' This styling runs only when the column exists and TipoEntrada is True. Both
                ' conditions must hold for its width, alignment and editability to be set by this
                ' method.
                DataGridItens.Columns("CodigoProdutoEfetivado").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridItens.Columns("CodigoProdutoEfetivado").Width = 100
                DataGridItens.Columns("CodigoProdutoEfetivado").DefaultCellStyle.Format = ""
                DataGridItens.Columns("CodigoProdutoEfetivado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridItens.Columns("CodigoProdutoEfetivado").ReadOnly = False

            Else
                ' In this branch only Visible changes. Width, alignment and ReadOnly keep whatever
                ' values the column already had, because the styling lines are skipped.
                DataGridItens.Columns("CodigoProdutoEfetivado").Visible = False
            End If
        End If

        If DataGridItens.Columns.Contains("FatorConvEstoque") = True Then
            ' Same rule as CodigoProdutoEfetivado: it is styled only for incoming invoices, hidden
            ' otherwise, and a column hidden by an earlier call is not shown again here.
            If TipoEntrada = True Then
                DataGridItens.Columns("FatorConvEstoque").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridItens.Columns("FatorConvEstoque").Width = 100
                DataGridItens.Columns("FatorConvEstoque").DefaultCellStyle.Format = ""
                DataGridItens.Columns("FatorConvEstoque").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGridItens.Columns("FatorConvEstoque").ReadOnly = False
            Else
                ' As with CodigoProdutoEfetivado, only Visible is touched on this path. Any
                ' earlier styling of FatorConvEstoque is left as it was.
                DataGridItens.Columns("FatorConvEstoque").Visible = False
            End If
        End If

        If DataGridItens.Columns.Contains("DadosMedicamento") = True Then

            ' DadosMedicamento is locked at 250 pixels when present. Unlike the two columns above,
            ' it is styled the same way whatever TipoEntrada says.
            DataGridItens.Columns("DadosMedicamento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("DadosMedicamento").Width = 250
            DataGridItens.Columns("DadosMedicamento").DefaultCellStyle.Format = ""
            DataGridItens.Columns("DadosMedicamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridItens.Columns("DadosMedicamento").ReadOnly = True

        End If

        If DataGridItens.Columns.Contains("IndTot") = True Then

            ' IndTot and Tanques are the only two columns here whose values are centered rather
            ' than left- or right-aligned. Both are 75 pixels and editable when present.
            DataGridItens.Columns("IndTot").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("IndTot").Width = 75
            DataGridItens.Columns("IndTot").DefaultCellStyle.Format = ""
            DataGridItens.Columns("IndTot").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("IndTot").ReadOnly = False

        End If

        If DataGridItens.Columns.Contains("vTotTrib") = True Then

            ' vTotTrib is editable when present, unlike the locked v-prefixed columns in the
            ' vBCUFDest block and the Efet/STRet run.
            DataGridItens.Columns("vTotTrib").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("vTotTrib").Width = 80
            DataGridItens.Columns("vTotTrib").DefaultCellStyle.Format = ""
            DataGridItens.Columns("vTotTrib").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridItens.Columns("vTotTrib").ReadOnly = False

        End If

        If DataGridItens.Columns.Contains("Tanques") = True Then

            DataGridItens.Columns("Tanques").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Tanques").Width = 75
            DataGridItens.Columns("Tanques").DefaultCellStyle.Format = ""
            DataGridItens.Columns("Tanques").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridItens.Columns("Tanques").ReadOnly = False

        End If

        ' Sequencial is kept in the grid when present but never shown.
        If DataGridItens.Columns.Contains("Sequencial") = True Then
            ' Nothing else is set on Sequencial. Its width, alignment and editability stay as they
            ' were, but users never see them.
            DataGridItens.Columns("Sequencial").Visible = False
        End If

        ' This block must stay after the styling of AliqCredICMSSimplesNac and
        ' ValorCredICMSSimplesNac, which locks both columns. Moved earlier, that later locking
        ' would undo it. Any setting value other than exactly "3", including an empty string or
        ' Nothing, unlocks both credit columns; only "3" leaves them read-only.
        If MySettingsOptanteSimplesNacional <> "3" Then
            ' For example, a setting of "1" or "2" unlocks both columns here, while "3" skips this
            ' block and keeps the True set earlier. A value with surrounding spaces, such as " 3",
            ' does not equal "3", so it unlocks them too.
            DataGridItens.Columns("AliqCredICMSSimplesNac").ReadOnly = False
            ' Both credit columns are unlocked together, matching how they were locked together
            ' above. This keeps the aliquot and value columns in step.
            DataGridItens.Columns("ValorCredICMSSimplesNac").ReadOnly = False
        End If

        ' ObsLivreCont and ObsLivreFisco have centered values and are locked at 250 pixels. Users
        ' can read them in the grid but cannot edit them there.
        DataGridItens.Columns("ObsLivreCont").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ObsLivreCont").Width = 250
        DataGridItens.Columns("ObsLivreCont").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ObsLivreCont").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ObsLivreCont").ReadOnly = True

        DataGridItens.Columns("ObsLivreFisco").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ObsLivreFisco").Width = 250
        DataGridItens.Columns("ObsLivreFisco").DefaultCellStyle.Format = ""
        DataGridItens.Columns("ObsLivreFisco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridItens.Columns("ObsLivreFisco").ReadOnly = True


        ' This text appears in place of null or DBNull values in every column, including read-only
        ' ones, as long as the column has no NullValue of its own. A cell showing it holds no
        ' value; the text is not stored.
        DataGridItens.DefaultCellStyle.NullValue = "<digite>"
        ' Text does not wrap, and users cannot resize rows, so rows keep a single line height.
        ' Long values, such as those in the 500-pixel infAdProd column, are cut off in the cell.
        DataGridItens.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Users cannot add or delete rows through the grid. Item rows can only be changed by code
        ' or by the data source.
        DataGridItens.AllowUserToAddRows = False
        ' With AllowUserToAddRows False, the grid shows no blank new-row placeholder at the
        ' bottom. Rows.Count therefore counts only the item rows it holds.
        DataGridItens.AllowUserToDeleteRows = False
        ' Users may drag column widths, but every call to this method resets each configured
        ' column to the widths above.
        DataGridItens.AllowUserToResizeColumns = True
        ' Together with WrapMode False, this keeps all rows at a single line height. Users cannot
        ' enlarge a row to reveal clipped text.
        DataGridItens.AllowUserToResizeRows = False

        ' A new style object is created on each call, and only its BackColor is set. Alternating
        ' rows therefore take this background colour and inherit every other style setting.
        Dim TabelaRedimEstilo As New DataGridViewCellStyle()
        ' Color.FromArgb with three arguments builds an opaque colour (alpha 255) from red 216,
        ' green 228 and blue 248.
        TabelaRedimEstilo.BackColor = Color.FromArgb(216, 228, 248)
        ' The assignment replaces any alternating style the grid had before. Because only
        ' BackColor is set, the per-column alignments above still show on odd-indexed rows.
        DataGridItens.AlternatingRowsDefaultCellStyle = TabelaRedimEstilo
        ' With MultiSelect off, Ctrl- or Shift-clicks cannot extend the selection. At most one
        ' cell is selected at a time.
        DataGridItens.MultiSelect = False
        ' Per-column editability only takes effect while the grid itself is not read-only. Setting
        ' the grid to read-only would lock every column, including those marked editable above.
        DataGridItens.ReadOnly = False
        ' With row headers hidden below, there is nothing to click for whole-row selection.
        ' Together with MultiSelect False, this means a click selects one cell at a time.
        DataGridItens.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        ' With row headers hidden, the first visible column starts at the grid's left edge, and no
        ' header cell marks the current row.
        DataGridItens.RowHeadersVisible = False
        ''''''''''' FIM formatacao DataGridViewItens

    End Sub
End Class
