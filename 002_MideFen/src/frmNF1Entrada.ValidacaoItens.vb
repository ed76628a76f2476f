' Validates and normalizes each cell of the invoice items grid when the user leaves an edited
' cell, and cancels the edit with a message box when a rule fails. A single handler picks a block
' by column name. A failing block sets the row's ErrorText and e.Cancel, then jumps to the shared
' Msg label, which shows and clears the error. Entering a product code looks the product up
' through NF1Entrada and fills the row's tax columns. For entry notes of modelo 06 or 01, the
' row's ICMS base and value are then recomputed, and the handler finishes by recalculating the
' note totals.
Imports Microsoft.Office.Interop.Excel.XlUnderlineStyle
Imports MideFen.TORROREXSocket
Imports MideFen.Funcoes

Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once per cell commit. The column blocks are separate If statements rather than ElseIf,
    ''' so a column named in two blocks, such as LiminarEnergia, passes through both in order. Cell
    ''' values written here are later pushed back into the editor by RefreshEdit.
    ''' </summary>
    Private Sub DataGridItens_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridItens.CellValidating
        Dim Codigo, TabelaICMS, STrib, Tributacao As String
        Dim ValorUnitario, ValorPIS, ValorCofins, ICMS As String
        Dim dr As OleDb.OleDbDataReader

        ' CellValidating also fires when focus merely passes through a cell. Leaving here means
        ' cells that were not edited are not reformatted and trigger no recalculation or totals.
        If DataGridItens.IsCurrentCellInEditMode = False Then Exit Sub

        Dim Col As String = DataGridItens.Columns(e.ColumnIndex).Name
        Codigo = "" : TabelaICMS = "" : STrib = "" : ValorUnitario = "" : ValorPIS = "" : ValorCofins = "" : ICMS = ""
        ' The header UF is read once and passed to both product lookups below.
        Dim UF As String = cmbUF.Text

        If Col = "TipoItem" Then
            ' Only the first character of the chosen text is kept, e.g. "4abc" is stored as "4".
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 1)
        End If

        If Col = "CodigoProduto" Then
            If e.FormattedValue.ToString.Length > 25 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Codigo Produto Se Informado Deve Ter No Máximo 25 Caracteres"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
                Codigo = e.FormattedValue.ToString

                ' The description is cleared before the lookup so a code with no match does not
                ' leave the previous product's description on the row.
                DataGridItens.Rows(DataGridItens.CurrentRow.Index).Cells("Descricao").Value = "" 'Zera quando Informado Codigo 
                'para nao duplicar o Processo Descricao

                If Not Codigo.Trim.Length = 0 Then
                    Dim TipoProduto As String = DataGridItens.Rows(e.RowIndex).Cells("TipoItem").Value.ToString.Trim
                    Dim stringSPED As String = MySettingsConnectionStringDB

                    ' With PRD "S" the product lookup reads from the SPED connection string
                    ' instead of the main database.
                    If PRD = "S" Then stringSPED = ConnectionStringSPED
                    Dim consulta As New NF1Entrada(stringSPED, Identificacao, MySettingsUsuarioLogin)

                    ' The entry date is converted with CDate, so the header date text must be a
                    ' valid date. When no product is found, only PRD "S" reports it and blanks the
                    ' code. Otherwise the code stays and the row is filled by hand.
                    If Not consulta.BuscaDadosProdutos(e.FormattedValue.ToString, "", PRD, UF, TSPED, IndAtiv, CDate(txtDataEntradaSaida.Text)) Then
                        If PRD = "S" Then
                            MsgBox("Produto Inexistente No Cadastro", vbExclamation, "MENSAGEM")
                            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                        End If
                    Else
                        DataGridItens.Rows(e.RowIndex).Cells("TipoItem").Value = consulta.TipoItem
                        DataGridItens.Rows(e.RowIndex).Cells("Descricao").Value = consulta.Descricao.Trim
                        DataGridItens.Rows(e.RowIndex).Cells("NCM").Value = consulta.NCM
                        DataGridItens.Rows(e.RowIndex).Cells("Unidade").Value = consulta.Unidade
                        DataGridItens.Rows(e.RowIndex).Cells("OrigemMercadoria").Value = consulta.OrigemMercadoria
                        ' CFOP and Tributacao are overwritten only when the lookup returns
                        ' non-blank text, so values already on the row survive. The other columns
                        ' are always replaced.
                        If Not consulta.CFOPItem.Trim.Length = 0 Then DataGridItens.Rows(e.RowIndex).Cells("CFOPItem").Value = consulta.CFOPItem
                        If Not consulta.Tributacao.Trim.Length = 0 Then DataGridItens.Rows(e.RowIndex).Cells("Tributacao").Value = consulta.Tributacao
                        DataGridItens.Rows(e.RowIndex).Cells("ICMS").Value = consulta.ICMS
                        DataGridItens.Rows(e.RowIndex).Cells("CodigoServicoISS").Value = consulta.CodigoServicoISS
                        DataGridItens.Rows(e.RowIndex).Cells("PIS").Value = consulta.PIS
                        DataGridItens.Rows(e.RowIndex).Cells("COFINS").Value = consulta.COFINS
                        DataGridItens.Rows(e.RowIndex).Cells("TributacaoPIS").Value = consulta.CSTPis
                        DataGridItens.Rows(e.RowIndex).Cells("TributacaoCOFINS").Value = consulta.CSTCofins

                        DataGridItens.Refresh()
                        Dim Modelo As String = cmbModeloDocumento.SelectedValue
                        ' For modelos 06, 28 and 29, the product's consumption class selects the
                        ' matching entry in cmbCOD_CONS.
                        If Modelo = "06" Or Modelo = "28" Or Modelo = "29" Then
                            Dim ConsultaPLU As New PLUxClasseConsumo(MySettingsConnectionStringDB, Identificacao)
                            ConsultaPLU.Produto = Codigo

                            ConsultaPLU.SelectRegistro()
                            If Not ConsultaPLU.ClasseConsumo = "" Then
                                Dim i As Integer
                                For i = 0 To cmbCOD_CONS.Items.Count - 1
                                    ' An item matches when its first two characters equal the
                                    ' class. The first match wins, and with no match the combo
                                    ' keeps its current selection.
                                    If Mid(cmbCOD_CONS.Items.Item(i).ToString(), 1, 2) = ConsultaPLU.ClasseConsumo Then
                                        cmbCOD_CONS.SelectedIndex = i : Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If Col = "Descricao" Then
            ' Description is required and limited to 50 characters. The length is measured before
            ' trimming, so surrounding spaces count.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Descricao Obrigatório"
                e.Cancel = True
                GoTo Msg
            End If

            If e.FormattedValue.ToString.Length > 50 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Descricao Deve Ter No Máximo 50 Caracteres"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        If Col = "Unidade" Then
            ' Unit is required and limited to 6 characters, measured before trimming, and stored
            ' trimmed.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Unidade Obrigatório"
                e.Cancel = True
                GoTo Msg
            End If

            If e.FormattedValue.ToString.Length > 6 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Unidade Deve Ter No Máximo 6 Caracteres"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        If Col = "NCM" Then
            ' Only the length is checked: 8 characters or 2 pass and anything else fails, e.g.
            ' "1234" is rejected. Digits are not verified.
            If Not (e.FormattedValue.ToString.Length = 8) And Not (e.FormattedValue.ToString.Length = 2) Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Código NCM Deve Ter 8 Digitos ou 2 Digitos do Gênero do Produto"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
            End If
        End If

        If Col = "Qtde" Then
            ' Commas become periods before Val, because Val reads only a period as decimal point
            ' and stops at the first character it cannot parse. For example, "1,5" gives 1.5,
            ' "abc" gives 0 and counts as missing, and "1.234,5" becomes "1.234.5" and reads as
            ' 1.234.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or Val(e.FormattedValue.ToString.Replace(",", ".")) = 0 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Qtde Obrigatório"
                e.Cancel = True
                GoTo Msg
            Else
                ' The limit is on the formatted text, which may be at most 12 characters (7 digits,
                ' separator, 4 decimals). A minus sign also counts.
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "######0.0000").Length > 12 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Qtde Máxima Permitida de 9999999,9999"
                    e.Cancel = True
                    GoTo Msg
                Else
                    ' The quantity is stored back as text with four decimals, e.g. 2.5 becomes
                    ' 2.5000 using the culture's separator.
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "######0.0000")
                End If
            End If
        End If

        If Col = "ValUni" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or Val(e.FormattedValue.ToString.Replace(",", ".")) = 0 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Valor Unitário Obrigatório"
                e.Cancel = True
                GoTo Msg
            Else
                ' The 18-character limit allows 11 integer digits, the separator and 6 decimals. A
                ' longer formatted result is rejected.
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "##########0.000000").Length > 18 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Valor Unitário Máximo Permitida de 99999999999,999999"
                    e.Cancel = True
                    GoTo Msg
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "##########0.000000")
                End If
            End If
        End If

        If Col = "LiminarEnergia" Then
            ' Unlike ValUni, an empty or zero value is accepted here and stored as zero. The block
            ' at the list of money columns below then reformats it again to two decimals.
            If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "##########0.000000").Length > 18 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Valor Unitário Máximo Permitida de 99999999999,999999"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "##########0.000000")
            End If
        End If

        If Col = "CFOPItem" Then
            ' An empty item CFOP takes the header CFOP's selected value, as long as the header
            ' combo shows text.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then

                If Not cmbCFOP.Text.Trim = "" Then
                    DataGridItens.Rows(e.RowIndex).Cells("CFOPItem").Value = cmbCFOP.SelectedValue.ToString.Trim
                End If
            Else
                If e.FormattedValue.ToString.Length > 4 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "CFOP Deve Ter No Máximo 4 Caracteres"
                    e.Cancel = True
                    GoTo Msg
                End If

                ' FindString matches items that begin with the typed text, ignoring case. Any
                ' prefix of an existing entry passes, e.g. "51" passes when an item starts with
                ' "5102".
                If cmbCFOP.FindString(e.FormattedValue.ToString.Trim) < 0 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "CFOP do Item Inválida!"
                    e.Cancel = True
                    GoTo Msg
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
                End If
            End If
        End If

        If Col = "OrigemMercadoria" Then
            ' For a Simples Nacional participant the text is left as the grid parsed it. Otherwise
            ' only its first character is kept.
            If Not ParticipanteSimplesNacional = "S" Then
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 1)
            End If
        End If

        If Col = "Tributacao" Then
            If Not e.FormattedValue.ToString.Trim.Length = 0 Then
                ' Simples Nacional participants keep the first three characters and everyone else
                ' keeps two. A blank entry is left untouched.
                If ParticipanteSimplesNacional = "S" Then
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 3)
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 2)
                End If
            End If
        End If

        If Col = "ICMS" Then
            ' The formatted text is compared numerically with 99.99, so 100 formats to "100.00"
            ' and is rejected. The stored value has two decimals.
            If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00") > 99.99 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "ICMS Deve Estar Entre 00,00% e 99,99%"
                e.Cancel = True
                GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
            End If
        End If

        If Col = "ICMSSubs" Then
            ' A blank rate is left blank rather than being turned into zero.
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00") > 99.99 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "ICMS Substituiçao Tributária Deve Estar Entre 00,00% e 99,00%"
                    e.Cancel = True
                    GoTo Msg
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
                End If
            End If
        End If


        If Col = "TributacaoIPI" Then
            If Not e.FormattedValue.ToString.Trim.Length = 0 Then
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 2)
            End If
        End If

        If Col = "IPI" Then
            ' An empty entry gives Val 0 and fails both tests, so a blank IPI is left unformatted.
            ' Any non-empty text enters the range check.
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Not Val(e.FormattedValue.ToString.Replace(",", ".")) = 0 Then
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00") > 99.99 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "IPI Deve Estar Entre 00,00% e 99,00%"
                    e.Cancel = True
                    GoTo Msg
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
                End If
            End If
        End If

        If Col = "TributacaoPIS" Then
            If Not e.FormattedValue.ToString.Trim.Length = 0 Then
                ' Choosing the PIS code also copies the same two characters into the COFINS code.
                ' COFINS can still be changed afterwards through its own column.
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 2)
                DataGridItens.Rows(e.RowIndex).Cells("TributacaoCOFINS").Value = e.FormattedValue.ToString.Substring(0, 2)
            End If
        End If

        If Col = "PIS" Then
            ' PIS and COFINS rates are stored with four decimals and have no range check.
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "########0.0000")
        End If

        If Col = "TributacaoCOFINS" Then
            If Not e.FormattedValue.ToString.Trim.Length = 0 Then
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Substring(0, 2)
            End If
        End If

        If Col = "COFINS" Then
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "########0.0000")
        End If

        If Col = "ISS" Then
            ' ISS follows the same rule as IPI: a blank entry is skipped and anything else must
            ' not exceed 99.99.
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Not Val(e.FormattedValue.ToString.Replace(",", ".")) = 0 Then
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00") > 99.99 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Aliquota de ISS Deve Estar Entre 00,00% e 99,00%"
                    e.Cancel = True
                    GoTo Msg
                Else
                    DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
                End If
            End If
        End If

        If Col = "CodigoServicoISS" Then
            ' The numeric and 4-digit checks apply only to non-empty text. The final Format still
            ' runs for every value, so blank becomes "000" and 5 becomes "005".
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Then
                If Not IsNumeric(e.FormattedValue.ToString) Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Codigo de Serviço do ISS Deve Ser Numérico"
                    e.Cancel = True
                    GoTo Msg
                End If

                If Val(e.FormattedValue.ToString.Replace(",", ".")) > 9999 Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Codigo de ISS Deve Possuir no Máximo 4 dígitos"
                    e.Cancel = True
                    GoTo Msg
                End If
            End If

            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#000")
        End If

        If Col = "SitTribISSQN" Then
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper
            ' The upper-cased code is replaced by whatever the lookup returns. A blank result is
            ' an error only while the cell is editable; a read-only cell simply becomes blank.
            Tributacao = RetornoDescricaoSitTribISSQN(e.FormattedValue.ToString.ToUpper)
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Tributacao.Trim

            If Not DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly And Tributacao.Trim.Length = 0 Then
                DataGridItens.Rows(e.RowIndex).ErrorText = "Situação Tributaria do ISSQN Inválida!"
                e.Cancel = True : GoTo Msg
            End If
        End If

        If Col = "UsoNFEntrada" Then
            ' The comparisons are string comparisons. Exactly one character from "0" to "7"
            ' passes, e.g. "8" fails and an empty entry fails the length test. The cell is blanked
            ' before the error is shown.
            If e.FormattedValue.ToString < "0" Or e.FormattedValue.ToString > "7" Or Not e.FormattedValue.ToString.Trim.Length = 1 Then
                DataGridItens.Rows(e.RowIndex).Cells("UsoNFEntrada").Value = ""
                DataGridItens.Rows(e.RowIndex).ErrorText = "Código do Uso Inválido"
                e.Cancel = True : GoTo Msg
            Else
                DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        ' Money columns are stored with two decimals and no range check. LiminarEnergia is listed
        ' here too, so its six-decimal value from the block above is replaced, e.g. 12.3456789
        ' ends as 12.35.
        If Col = "ValTot" Or Col = "ValorBaseICMS" Or Col = "ValorICMS" Or Col = "ValorBaseICMSSubs" Or Col = "ValorICMSSubs" Or
                Col = "ValorIPI" Or Col = "ValorPIS" Or Col = "ValorCOFINS" Or Col = "ValorISS" Or Col = "RateioOutras" Or
                Col = "ValorFreteItem" Or Col = "ValorSeguroItem" Or Col = "ValorOutrasItem" Or Col = "LiminarEnergia" Then
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "########0.00")
        End If

        If Col = "veicProd_tpOp" Then
            If Not e.FormattedValue.ToString = "" Then
                ' Operation type may be blank or exactly "1", "2" or "3".
                If Not e.FormattedValue.ToString = "1" And Not e.FormattedValue.ToString = "2" And Not e.FormattedValue.ToString = "3" Then
                    DataGridItens.Rows(e.RowIndex).ErrorText = "Tipo Operação Inválida!"
                    e.Cancel = True
                    GoTo Msg
                End If
            End If

            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper
        End If

        If Col = "veicProd_UF" Then
            ' UF, CNPJ and chassis are only upper-cased, with no format check.
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper
        End If

        If Col = "veicProd_CNPJ" Then
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper
        End If

        If Col = "veicProd_chassi" Then
            DataGridItens.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.ToUpper
        End If


' Every failing block jumps here. The error is shown only for a cancelled edit, and ErrorText is
' cleared so the row keeps no error icon. Without an error, RefreshEdit copies the normalized cell
' value into the editing control. Execution then continues, so the recalculation below also runs
' after a cancelled edit.
Msg:    If DataGridItens.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel = True Then
                MsgBox(DataGridItens.Rows(e.RowIndex).ErrorText, vbInformation, "MENSAGEM")
                DataGridItens.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridItens.RefreshEdit()
        End If


        ' The Nothing test comes first because the ElseIf calls ToString on SelectedValue. The
        ' recalculation applies only to entry notes (optE) of modelo 06 or 01.
        If cmbModeloDocumento.SelectedValue = Nothing Then
        ElseIf optE.Checked And (cmbModeloDocumento.SelectedValue.ToString.Trim = "06" Or cmbModeloDocumento.SelectedValue.ToString.Trim = "01") Then
            Dim stringSPED As String = MySettingsConnectionStringDB
            If PRD = "S" Then stringSPED = ConnectionStringSPED

            Dim consulta As New NF1Entrada(stringSPED, Identificacao, MySettingsUsuarioLogin)
            ' Only these two columns refresh the form-level TipoItem, ICMSAliqOpeInt and
            ' ICMSReducOpeInt. Edits to other columns reuse the values left by the previous
            ' lookup.
            If Col = "CodigoProduto" Or Col = "LiminarEnergia" Then


                If Not consulta.BuscaDadosProdutos(DataGridItens.Rows(e.RowIndex).Cells("CodigoProduto").Value.ToString, "", PRD, UF, TSPED, IndAtiv, CDate(txtDataEntradaSaida.Text)) Then
                    If PRD = "S" Then
                        MsgBox("Produto Inexistente No Cadastro", vbExclamation, "MENSAGEM")
                        DataGridItens.Rows(e.RowIndex).Cells("CodigoProduto").Value = ""
                    End If
                Else
                    TipoItem = consulta.TipoItem
                    ICMSAliqOpeInt = consulta.ICMSAliqOpeInt
                    ICMSReducOpeInt = consulta.ICMSReducOpeInt
                End If

            End If

            ' The form's shared DB connection and command are reused. The connection is opened
            ' only if closed, and the parameters are cleared before and after the query.
            DB.ConnectionString = MySettingsConnectionStringDB
            cmd.Connection = DB

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT TipoItem "
            SQL = SQL + " FROM Produtos "
            SQL = SQL + " WHERE cnpjcpfMandatorio ='99999999999999'"
            ' OleDb binds "?" placeholders by position, so the "@Produto" name given to the
            ' parameter has no effect.
            SQL = SQL + " AND Produto = ?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Produto", Convert.ToString(DataGridItens.Rows(e.RowIndex).Cells("CodigoProduto").Value))
            cmd.CommandText = SQL : dr = cmd.ExecuteReader()

            If dr.Read Then
                ' A product whose TipoItem is "7" in this fixed-key row set forces the usage code
                ' to "3", even over a value the user typed.
                If dr("TipoItem").ToString.Trim = "7" Then
                    DataGridItens.Rows(e.RowIndex).Cells("UsoNFEntrada").Value = "3"
                End If
            End If
            dr.Close()
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()

            ' A blank reduction becomes "0" so the CDbl in the reduction formula below does not
            ' fail.
            ICMSReducOpeInt = IIf(ICMSReducOpeInt = "", "0", ICMSReducOpeInt)


            Dim ValTot As String

            ' The gross base is quantity times unit price, e.g. 10.0000 × 2.500000 gives "25.00".
            ' Both cells must hold text, because Replace is called on their values.
            ValTot = Format(Val(DataGridItens.Rows(e.RowIndex).Cells("Qtde").Value.Replace(",", ".")) * Val(DataGridItens.Rows(e.RowIndex).Cells("ValUni").Value.Replace(",", ".")), "###########0.00")
            Dim strTributacao As String = DataGridItens.Rows(e.RowIndex).Cells("Tributacao").Value.ToString.Trim

            ' CSTs 40, 41, 50, 51, 60 and 90 zero the base. For 20 or 70, a zero internal rate
            ' means the base already on the row is kept.
            If strTributacao = "40" Or strTributacao = "41" Or strTributacao = "50" Or strTributacao = "51" Or strTributacao = "60" Then
                ValTot = "0,00"
            ElseIf strTributacao = "90" Then
                ValTot = "0,00"
            ElseIf strTributacao = "20" Or strTributacao = "70" Then
                If Val(ICMSAliqOpeInt) = 0 Then
                    ValTot = DataGridItens.Rows(e.RowIndex).Cells("ValorBaseICMS").Value
                End If
            End If

            ' With PRD "S", a positive LiminarEnergia replaces the base unless the CST is 90. The
            ' internal reduction is then applied and written to ValorBaseICMS, e.g. base 1000 with
            ' reduction 20 gives 1000 − 1000×20/100 = 800.00.
            If PRD = "S" Then
                If Val(DataGridItens.Rows(e.RowIndex).Cells("LiminarEnergia").Value.Replace(",", ".")) > 0 And Not strTributacao = "90" Then
                    ValTot = Val(DataGridItens.Rows(e.RowIndex).Cells("LiminarEnergia").Value.Replace(",", "."))
                End If

                ValTot = Format((CDbl(ValTot) - (CDbl(ValTot) * CDbl(ICMSReducOpeInt)) / 100), "#0.00")
                DataGridItens.Rows(e.RowIndex).Cells("ValorBaseICMS").Value = ValTot
            Else
                ' Without PRD "S", the base computed above is discarded. The existing
                ' ValorBaseICMS, or a positive LiminarEnergia, is used as is and not written back.
                ValTot = DataGridItens.Rows(e.RowIndex).Cells("ValorBaseICMS").Value.ToString
                If Val(DataGridItens.Rows(e.RowIndex).Cells("LiminarEnergia").Value.Replace(",", ".")) > 0 Then
                    ValTot = Val(DataGridItens.Rows(e.RowIndex).Cells("LiminarEnergia").Value.Replace(",", "."))
                End If
            End If

            ' ICMS value is base × rate / 100, e.g. 800 at 18 gives 144.00. With a zero rate the
            ' cell is not touched, so an earlier ICMS value remains.
            If Not Val(DataGridItens.Rows(e.RowIndex).Cells("ICMS").Value.ToString.Replace(",", ".")) = 0 Then
                DataGridItens.Rows(e.RowIndex).Cells("ValorICMS").Value = Format(ValTot * (DataGridItens.Rows(e.RowIndex).Cells("ICMS").Value / 100), "#0.00")
            End If

        End If
        ' Note totals are recomputed after every validation that passed the edit-mode check,
        ' including cancelled edits and rows that skipped the ICMS recalculation.
        CalculaTotalBrutoNota()
    End Sub
End Class
