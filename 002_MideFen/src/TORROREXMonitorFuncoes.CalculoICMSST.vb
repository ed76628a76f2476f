' Works out, for each item row of an invoice grid, how much ICMS-ST is still owed when an
' interstate sale with CST 60 arrived without ST, and returns the sum as a two-decimal string. It
' first reads the emitter's RegimeTributario and Ativ39ICMS from Participante. For each row it
' then calls PrTORROREXRecuperaImpostos2 to get that product's tax parameters. With those it
' computes own-operation ICMS, an ST base (by percentage margin or by a per-unit pauta price) and
' destination ST, and writes each of these figures back into named grid columns. Problems go into
' ListaOcorrencias in silent mode; otherwise alerts and errors appear as message boxes. One OleDb
' connection and one command are reused for every query, and the connection is closed in Finally.
Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' The grid must hold the input columns read below and the output columns written at the end of
    ''' the loop. A missing column raises an exception; the general Catch reports it and the
    ''' remaining rows are not processed. ListaOcorrencias is cleared on entry and handed back by
    ''' reference.
    ''' </summary>
    Public Function CalculaValorICMSSTComparaGNRE(ByVal MySettingsConnectionStringSPED As String, ByVal IndAtiv As String, ByVal DataEmissaoNFE As String, ByVal UF As String, ByVal CNPJCPFEmitente As String, ByVal UFEmitente As String,
                                                   ByRef DataGridItens As System.Windows.Forms.DataGridView, ByRef ListaOcorrencias As String, ByVal ModoSilencioso As Boolean) As String
        ' Starts empty rather than "0,00", so a note where no row reaches AcumulaTotal returns an
        ' empty string. Val("") reads as 0 on the first accumulation.
        Dim ValorTotalICMSSubs As String = ""
        ListaOcorrencias = ""
        Dim SQL As String
        Dim OleDbConnection1 As New System.Data.OleDb.OleDbConnection
        Dim OleDbCommand1 As New System.Data.OleDb.OleDbCommand
        Dim OleDbDataReader1 As System.Data.OleDb.OleDbDataReader
        Dim RegimeTributarioEmitente As String = ""
        OleDbConnection1.ConnectionString = MySettingsConnectionStringSPED
        OleDbCommand1.Connection = OleDbConnection1

        ' Presence of a Protocolo column decides how NotaSemST is judged per row. If the column
        ' exists, an empty protocol means no ST; otherwise a zero ValorICMSSubs does.
        Dim MostraProtocolo As Boolean = False
        If (DataGridItens.Columns.Contains("Protocolo")) Then
            MostraProtocolo = True
        End If

        Try

            '--------------------------------------------------------------------------
            If OleDbConnection1.State = ConnectionState.Closed Then OleDbConnection1.Open()
            '--------------------------------------------------------------------------
            RegimeTributarioEmitente = "N"
            Dim Ativ39ICMS As String = ""

            ' One lookup for the emitter. NOLOCK reads without waiting on SQL Server locks, and
            ' only the first matching row is used.
            SQL = "select RegimeTributario = isnull(RegimeTributario,'N'),Ativ39ICMS from Participante with (NOLOCK)"
            SQL = SQL & " where cnpjcpf = ?"
            OleDbCommand1.CommandText = SQL
            OleDbCommand1.Parameters.Clear()
            ' OleDb binds parameters by the position of each ?, not by name, so the AddWithValue
            ' calls must follow the placeholder order. Nothing is sent as an empty string.
            OleDbCommand1.Parameters.AddWithValue("@cnpjcpf", If(CNPJCPFEmitente, ""))
            OleDbDataReader1 = OleDbCommand1.ExecuteReader
            If OleDbDataReader1.Read Then
                RegimeTributarioEmitente = OleDbDataReader1("RegimeTributario").ToString.Trim
                Ativ39ICMS = OleDbDataReader1("Ativ39ICMS").ToString.Trim
            End If
            OleDbDataReader1.Close()

            Dim NCM As String
            Dim CodigoProdutoEfetivado As String
            Dim FatorConvEstoque As String
            Dim Qtde As String
            Dim ValorICMSSubs As String
            Dim ValTot As String
            Dim DescontoItem As String
            Dim ValorFreteItem As String
            Dim ValorSeguroItem As String
            Dim ValorOutrasItem As String
            Dim ValorIPI As String
            Dim ICMS As String
            Dim CFOP As String

            Dim CST As String
            Dim Artigo As String

            Dim ICMSReducOpeInt As String
            Dim ICMSReducOpeIntEst As String
            Dim ICMSAliqOpeInt As String
            Dim ICMSAliqFinalOpeInt As String
            Dim IVAAjustado As String
            Dim IVAOpeInt As String
            Dim IVAAjustadoImp As String
            Dim ICMSValorPautaOpeInt As String
            Dim ICMSValorPautaIndQtdeProduto As String
            Dim ICMSValorPautaUsado As String
            Dim ValorUnitario As String
            Dim ICMSReducOpeInterAliq1 As String
            Dim ICMSReducOpeInterReduc1 As String
            Dim ICMSReducOpeInterAliq2 As String
            Dim ICMSReducOpeInterReduc2 As String
            Dim ICMSReducOpeInterAliq3 As String
            Dim ICMSReducOpeInterReduc3 As String
            Dim AliqOpeIntFCP As String
            Dim LeiICMSOpetInt As String
            Dim OrigemMercadoria As String

            Dim ValorBaseICMS As String
            Dim ValorICMS As String
            Dim ValorBaseICMSST As String
            Dim ValorICMSSubsDestino As String
            Dim ValorICMSSubsDevido As String

            For Item As Integer = 0 To DataGridItens.Rows.Count - 1

                ' Every numeric cell goes through Replace(",", ".") before Val, because Val
                ' accepts only a period as decimal separator; "12,50" would otherwise read as 12.
                ' A cell whose Value is Nothing makes ToString throw, which ends the loop through
                ' the general Catch.
                CodigoProdutoEfetivado = DataGridItens.Rows(Item).Cells("CodigoProdutoEfetivado").Value.ToString.Trim
                FatorConvEstoque = Val(DataGridItens.Rows(Item).Cells("FatorConvEstoque").Value.ToString.Trim.Replace(",", "."))
                Qtde = Val(DataGridItens.Rows(Item).Cells("Qtde").Value.ToString.Trim.Replace(",", "."))
                ValorICMSSubs = Val(DataGridItens.Rows(Item).Cells("ValorICMSSubs").Value.ToString.Trim.Replace(",", "."))
                ValTot = Val(DataGridItens.Rows(Item).Cells("ValTot").Value.ToString.Trim.Replace(",", "."))
                DescontoItem = Val(DataGridItens.Rows(Item).Cells("DescontoItem").Value.ToString.Trim.Replace(",", "."))
                ValorFreteItem = Val(DataGridItens.Rows(Item).Cells("ValorFreteItem").Value.ToString.Trim.Replace(",", "."))
                ValorSeguroItem = Val(DataGridItens.Rows(Item).Cells("ValorSeguroItem").Value.ToString.Trim.Replace(",", "."))
                ValorOutrasItem = Val(DataGridItens.Rows(Item).Cells("ValorOutrasItem").Value.ToString.Trim.Replace(",", "."))
                ValorIPI = Val(DataGridItens.Rows(Item).Cells("ValorIPI").Value.ToString.Trim.Replace(",", "."))
                ICMS = Val(DataGridItens.Rows(Item).Cells("ICMS").Value.ToString.Trim.Replace(",", "."))
                CFOP = Val(DataGridItens.Rows(Item).Cells("CFOPItem").Value.ToString.Trim.Replace(",", "."))
                NCM = Val(DataGridItens.Rows(Item).Cells("NCM").Value.ToString.Trim.Replace(",", "."))

                ' Every per-row tax parameter is reset on each pass, so a product without tax data
                ' does not inherit the previous row's values. ValorICMS starts as "", which later
                ' formats as 0.00.
                ICMSReducOpeInt = "0.00"
                ICMSReducOpeIntEst = "0.00"
                ICMSAliqOpeInt = "0.00"
                ICMSAliqFinalOpeInt = "0.00"
                IVAAjustado = "0.00"
                IVAOpeInt = "0.00"
                IVAAjustadoImp = "0.00"

                CST = ""
                Artigo = ""
                ICMSValorPautaOpeInt = "0.00"
                ICMSValorPautaIndQtdeProduto = "0.00"
                ICMSValorPautaUsado = "0.00"
                ValorUnitario = "0.00"
                ICMSReducOpeInterAliq1 = "0.00"
                ICMSReducOpeInterReduc1 = "0.00"
                ICMSReducOpeInterAliq2 = "0.00"
                ICMSReducOpeInterReduc2 = "0.00"
                ICMSReducOpeInterAliq3 = "0.00"
                ICMSReducOpeInterReduc3 = "0.00"

                ValorICMSSubsDestino = "0,00"
                ValorICMSSubsDevido = "0,00"
                AliqOpeIntFCP = "0,00"
                ValorBaseICMS = "0,00"
                ValorICMS = ""
                ValorBaseICMSST = "0,00"
                LeiICMSOpetInt = "0,00"
                OrigemMercadoria = ""

                ' These procedure parameters are also positional: date, product, destination UF
                ' and activity indicator, in that order. Tipo is fixed to 'S'.
                SQL = "EXEC PrTORROREXRecuperaImpostos2 "
                SQL = SQL & " @Tipo= 'S',"
                SQL = SQL & " @DataReferencia = ?,"
                SQL = SQL & " @Produto = ?,"
                SQL = SQL & " @UF = ?,"
                SQL = SQL & " @IndAtivProd = ?"

                OleDbCommand1.CommandText = SQL
                OleDbCommand1.Parameters.Clear()
                ' CDate parses DataEmissaoNFE with the current culture. An unparseable date throws
                ' and is reported by the general Catch.
                OleDbCommand1.Parameters.AddWithValue("@DataReferencia", Format(CDate(DataEmissaoNFE), "yyyy/MM/dd"))
                OleDbCommand1.Parameters.AddWithValue("@Produto", CodigoProdutoEfetivado)
                OleDbCommand1.Parameters.AddWithValue("@UF", If(UF, ""))
                OleDbCommand1.Parameters.AddWithValue("@IndAtivProd", If(IndAtiv, ""))
                OleDbDataReader1 = OleDbCommand1.ExecuteReader
                If OleDbDataReader1.Read Then

                    ICMSReducOpeInt = Val(OleDbDataReader1("ICMSReducOpeInt").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeIntEst = Val(OleDbDataReader1("ICMSReducOpeInterEst").ToString.Trim.Replace(",", "."))
                    ICMSAliqOpeInt = Val(OleDbDataReader1("ICMSAliqOpeInt").ToString.Trim.Replace(",", "."))
                    ICMSAliqFinalOpeInt = Val(OleDbDataReader1("ICMSAliqFinalOpeInt").ToString.Trim.Replace(",", "."))
                    IVAAjustado = Val(OleDbDataReader1("IVAAjustado").ToString.Trim.Replace(",", "."))
                    IVAOpeInt = Val(OleDbDataReader1("IVAOpeInt").ToString.Trim.Replace(",", "."))
                    IVAAjustadoImp = Val(OleDbDataReader1("IVAAjustadoImp").ToString.Trim.Replace(",", "."))
                    CST = OleDbDataReader1("CST").ToString.Trim
                    ICMSValorPautaOpeInt = Val(OleDbDataReader1("ICMSValorPautaOpeInt").ToString.Trim.Replace(",", "."))
                    ICMSValorPautaIndQtdeProduto = Val(OleDbDataReader1("ICMSValorPautaIndQtdeProduto").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterAliq1 = Val(OleDbDataReader1("ICMSReducOpeInterAliq1").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterReduc1 = Val(OleDbDataReader1("ICMSReducOpeInterReduc1").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterAliq2 = Val(OleDbDataReader1("ICMSReducOpeInterAliq2").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterReduc2 = Val(OleDbDataReader1("ICMSReducOpeInterReduc2").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterAliq3 = Val(OleDbDataReader1("ICMSReducOpeInterAliq3").ToString.Trim.Replace(",", "."))
                    ICMSReducOpeInterReduc3 = Val(OleDbDataReader1("ICMSReducOpeInterReduc3").ToString.Trim.Replace(",", "."))
                    AliqOpeIntFCP = Val(OleDbDataReader1("ICMSAliqOpeIntFCP").ToString.Trim.Replace(",", "."))
                    ' The CONFAZ law text wins when it is present. The chosen text is checked
                    ' later for "34/06" in the interstate NCM rule.
                    LeiICMSOpetInt = IIf(OleDbDataReader1("LeiICMSConfaz").ToString.Trim.Length = 0, OleDbDataReader1("LeiICMSOpetInt").ToString.Trim, OleDbDataReader1("LeiICMSConfaz").ToString.Trim)
                    OrigemMercadoria = OleDbDataReader1("OrigemMercadoria").ToString.Trim
                    Artigo = OleDbDataReader1("Artigo").ToString.Trim
                Else
                    ' Without a tax row, CST stays "" and Val("") is 0, so the item fails the CST
                    ' 60 test and is treated as outside ST. Silent mode logs a full line;
                    ' interactive mode builds a comma-separated list of product codes for the
                    ' caller.
                    If ModoSilencioso Then
                        ListaOcorrencias = ListaOcorrencias & vbCrLf & CodigoProdutoEfetivado & " sem Impostos localizados."
                    Else
                        ListaOcorrencias = ListaOcorrencias & CodigoProdutoEfetivado & ","
                    End If

                End If
                OleDbDataReader1.Close()
                ' Net unit price per stock unit, compared later with the pauta price. Example:
                ' ValTot 100, IPI 10, discount 10, Qtde 4 and FatorConvEstoque 2 give (100 + 10 -
                ' 10) / 4 / 2 = 12.50.
                ValorUnitario = ((Val(ValTot.Replace(",", ".")) + Val(ValorIPI.Replace(",", ".")) - Val(DescontoItem.Replace(",", "."))) / Val(Qtde.Replace(",", ".")) / Val(FatorConvEstoque.Replace(",", ".")))

                ' Origins 1, 2, 3 and 8 force the rate to 4. That 4 then selects the
                ' IVAAjustadoImp margin and overrides ValorICMS further down.
                If OrigemMercadoria = "1" Or OrigemMercadoria = "2" Or OrigemMercadoria = "3" Or OrigemMercadoria = "8" Then ICMS = Val(4.0)

                Dim NotaSemST As Boolean = False

                If MostraProtocolo Then
                    If DataGridItens.Rows(Item).Cells("Protocolo").Value.ToString.Trim.Length = 0 Then NotaSemST = True
                Else
                    If Val(ValorICMSSubs.Replace(",", ".")) = 0 Then NotaSemST = True
                End If

                ' Only rows with CST 60, no ST already charged, and a raw CFOP cell starting with
                ' "6" are recomputed. All other rows take the Else branch, but their grid columns
                ' are still written with the reset defaults.
                If Val(CST) = 60 And NotaSemST And Left(DataGridItens.Rows(Item).Cells("CFOPItem").Value.ToString, 1) = "6" Then

                    ' Own-operation base: product value minus discount plus freight, insurance and
                    ' other charges, without IPI.
                    ValorBaseICMS = Format(Val(ValTot.Replace(",", ".")) - Val(DescontoItem.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "#0.00")

                    ' Comparisons such as ICMSReducOpeInt <> 33.33 convert the string to a number,
                    ' so they test numeric values. When the destination UF differs from the
                    ' emitter's and Artigo is not "3", the interstate reduction applies. In every
                    ' other case the internal reduction applies, unless it is one of the listed
                    ' percentages or the rate is 4. Example: a base of 1000.00 with a 20 reduction
                    ' gives 1000 - 200 = 800.00.
                    If UF <> UFEmitente And Artigo <> "3" Then
                        ValorBaseICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) - ((Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSReducOpeIntEst.Replace(",", ".")) / 100)), "#0.00")
                    ElseIf ICMSReducOpeInt <> 33.33 And ICMSReducOpeInt <> 52 And ICMSReducOpeInt <> 31.56 And ICMS <> 4 Then
                        ValorBaseICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) - ((Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSReducOpeInt.Replace(",", ".")) / 100)), "#0.00")
                    End If

                    ' The first matching case sets the rate. A reduction of 61.11 or 9.77 uses
                    ' ICMSAliqOpeInt, a regime of "S" uses 12, and any other row uses the item's
                    ' ICMS. Example: 800.00 at 12 gives 96.00.
                    If ICMSReducOpeInt = 61.11 Or ICMSReducOpeInt = 9.77 Then
                        ValorICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) * (Val(ICMSAliqOpeInt.Replace(",", "."))) / 100, "#0.00")
                    ElseIf RegimeTributarioEmitente = "S" Then
                        ValorICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) * 12 / 100, "#0.00")
                    Else
                        ValorICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) * (Val(ICMS.Replace(",", "."))) / 100, "#0.00")
                    End If

                    ' In Visual Basic, And binds tighter than Or, so the "34/06" exclusion applies
                    ' only to CFOP 6910; 6401 and 6101 qualify whatever the law text. This branch
                    ' rebuilds the base from scratch, discarding the reduction applied above.
                    If Ativ39ICMS = "I" And UF <> UFEmitente And (Left(NCM, 4) = "3303" Or Left(NCM, 4) = "3304" Or Left(NCM, 4) = "3305" Or Left(NCM, 4) = "3307" Or NCM = "34011190" Or NCM = "34012010" Or NCM = "96032100") _
                    And (CFOP = "6401" Or CFOP = "6101" Or CFOP = "6910" And Not LeiICMSOpetInt.Trim.Contains("34/06")) Then

                        ValorBaseICMS = Format(Val(ValTot.Replace(",", ".")) - Val(DescontoItem.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "#0.00")
                        ' The reduction comes from the first of the three rate/reduction pairs
                        ' whose rate equals ICMSAliqFinalOpeInt. With no match the base stays
                        ' unreduced but is still taxed at ICMSAliqFinalOpeInt.
                        If ICMSAliqFinalOpeInt = ICMSReducOpeInterAliq1 Then
                            ValorBaseICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) - (Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSReducOpeInterReduc1.Replace(",", ".")) / 100), "#0.00")
                        ElseIf ICMSAliqFinalOpeInt = ICMSReducOpeInterAliq2 Then
                            ValorBaseICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) - (Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSReducOpeInterReduc2.Replace(",", ".")) / 100), "#0.00")
                        ElseIf ICMSAliqFinalOpeInt = ICMSReducOpeInterAliq3 Then
                            ValorBaseICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) - (Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSReducOpeInterReduc3.Replace(",", ".")) / 100), "#0.00")
                        End If
                        ValorICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMSAliqFinalOpeInt.Replace(",", ".")) / 100, "#0.00")
                    End If

                    'PREENCHENDO DADOS DA GNRE
                    If ICMS = Val(4.0) Then ValorICMS = Format(Val(ValorBaseICMS.Replace(",", ".")) * Val(ICMS.Replace(",", ".")) / 100, "#0.00")

                    ' By this point a rate-4 item has had ValorICMS recomputed at 4, replacing the
                    ' earlier choices. A zero ICMSValorPautaOpeInt selects the margin method; any
                    ' nonzero value selects pauta mode.
                    If Val(ICMSValorPautaOpeInt.Replace(",", ".")) = 0 Then

                        ' The ST base adds IPI, unlike the own-operation base.
                        ValorBaseICMSST = Format(Val(ValTot.Replace(",", ".")) - Val(DescontoItem.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "#0.00")
                        ValorBaseICMSST = Format(Val(ValorBaseICMSST.Replace(",", ".")) + Val(ValorIPI.Replace(",", ".")), "#0.00")

                        ' This exclusion list differs from the own-operation one: 9.77 is skipped
                        ' here, while 31.56 is reduced.
                        If ICMSReducOpeInt <> 33.33 And ICMSReducOpeInt <> 52 And ICMSReducOpeInt <> 9.77 Then
                            ValorBaseICMSST = Format(Val(ValorBaseICMSST.Replace(",", ".")) - (Val(ValorBaseICMSST.Replace(",", ".")) * Val(ICMSReducOpeInt.Replace(",", ".")) / 100), "#0.00")
                        End If

                        ' Only the added margin is rounded before being added to the base.
                        ' Example: 1100.00 with a 40 margin becomes 1100 + 440.00 = 1540.00.
                        ' IVAAjustado is overwritten so the grid reports the margin actually used.
                        If Val(ICMS.Replace(",", ".")) = 4 Then
                            ValorBaseICMSST = Val(ValorBaseICMSST.Replace(",", ".")) + Format(Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAAjustadoImp.Replace(",", ".")) / 100, "#0.00")
                            IVAAjustado = IVAAjustadoImp
                        Else
                            ' Above 12 the adjusted margin applies and IVAOpeInt is zeroed for
                            ' reporting. At 12 or below the operation margin applies and
                            ' IVAAjustado is zeroed.
                            If Val(ICMSAliqFinalOpeInt.Replace(",", ".")) > 12 Then

                                If Val(IVAAjustado.Replace(",", ".")) = 0 Then
                                    Dim MensagemAlerta As String = "ALERTA: Produto " & CodigoProdutoEfetivado & " Possui ICMSAliqFinalOpeInt Maior que 12 (" & Format(Val(ICMSAliqFinalOpeInt.Replace(",", ".")), "#0.00") & ") PORÉM o IVA Ajustado esta incoerentemente com valor ZERO no Cadastro NESTE MOMENTO!!" & vbCrLf
                                    If ModoSilencioso Then
                                        ListaOcorrencias = ListaOcorrencias & vbCrLf & MensagemAlerta
                                    Else
                                        MsgBox(MensagemAlerta, MsgBoxStyle.Critical, "MENSAGEM")
                                    End If
                                    ' The jump skips destination ST and the amount owed, so
                                    ' ValorICMSSubsDevido stays 0,00 and adds nothing to the
                                    ' total. The ST base built so far is still written to the
                                    ' grid.
                                    GoTo AcumulaTotal
                                End If

                                ValorBaseICMSST = Val(ValorBaseICMSST.Replace(",", ".")) + Format(Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAAjustado.Replace(",", ".")) / 100, "#0.00")
                                IVAOpeInt = Val("0,00")

                            Else
                                ValorBaseICMSST = Format(Val(ValorBaseICMSST.Replace(",", ".")) + (Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAOpeInt.Replace(",", ".")) / 100), "#0.00")
                                IVAAjustado = Val("0,00")
                            End If

                        End If

                    Else
                        'Modo Pauta
                        If Val(ValorUnitario.Replace(",", ".")) > IIf(ICMSValorPautaIndQtdeProduto = 0, ICMSValorPautaOpeInt, ICMSValorPautaIndQtdeProduto) Then

                            ' This path runs when the net unit price exceeds the pauta (the
                            ' per-quantity pauta if it is nonzero, otherwise the operation pauta).
                            ' The base is then built as in the margin method, but without the
                            ' ICMSReducOpeInt reduction. Example: a unit price of 12.50 against a
                            ' pauta of 10.00 takes this path.
                            ValorBaseICMSST = Format(Val(ValTot.Replace(",", ".")) - Val(DescontoItem.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "#0.00")
                            ValorBaseICMSST = Format(Val(ValorBaseICMSST.Replace(",", ".")) + Val(ValorIPI.Replace(",", ".")), "#0.00")

                            If Val(ICMS.Replace(",", ".")) = 4 Then
                                ValorBaseICMSST = Val(ValorBaseICMSST.Replace(",", ".")) + Format(Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAAjustadoImp.Replace(",", ".")) / 100, "#0.00")
                                IVAAjustado = IVAAjustadoImp
                            Else
                                If Val(ICMSAliqFinalOpeInt.Replace(",", ".")) > 12 Then

                                    If Val(IVAAjustado.Replace(",", ".")) = 0 Then
                                        Dim MensagemAlerta As String = "ALERTA: Produto " & CodigoProdutoEfetivado & " Possui ICMSAliqFinalOpeInt Maior que 12 (" & Format(Val(ICMSAliqFinalOpeInt.Replace(",", ".")), "#0.00") & ") PORÉM o IVA Ajustado esta incoerentemente com valor ZERO no Cadastro NESTE MOMENTO!!" & vbCrLf
                                        If ModoSilencioso Then
                                            ListaOcorrencias = ListaOcorrencias & vbCrLf & MensagemAlerta
                                        Else
                                            MsgBox(MensagemAlerta, MsgBoxStyle.Critical, "MENSAGEM")
                                        End If
                                        GoTo AcumulaTotal
                                    End If

                                    ' Rounded the same way as the margin branch, but IVAOpeInt is
                                    ' not zeroed here, so the grid can report both margins.
                                    ValorBaseICMSST = Val(ValorBaseICMSST.Replace(",", ".")) + Format(Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAAjustado.Replace(",", ".")) / 100, "#0.00")

                                Else
                                    ValorBaseICMSST = Format(Val(ValorBaseICMSST.Replace(",", ".")) + (Val(ValorBaseICMSST.Replace(",", ".")) * Val(IVAOpeInt.Replace(",", ".")) / 100), "#0.00")
                                    IVAAjustado = Val("0,00")
                                End If
                            End If

                        Else
                            ' When the price is at or below the pauta, the base is the quantity in
                            ' stock units times the pauta, preferring the per-quantity pauta when
                            ' it is positive. Example: Qtde 10, FatorConvEstoque 12 and a pauta of
                            ' 2.50 give 300.00. ICMSValorPautaUsado records which pauta was taken.
                            If MyVal(ICMSValorPautaIndQtdeProduto.Replace(",", ".")) > 0 Then
                                ValorBaseICMSST = Format(MyVal(Qtde.Replace(",", ".")) * MyVal(FatorConvEstoque.Replace(",", ".")) * MyVal(ICMSValorPautaIndQtdeProduto.Replace(",", ".")), "#0.00")
                                ICMSValorPautaUsado = ICMSValorPautaIndQtdeProduto
                            Else
                                ValorBaseICMSST = Format(MyVal(Qtde.Replace(",", ".")) * MyVal(FatorConvEstoque.Replace(",", ".")) * MyVal(ICMSValorPautaOpeInt.Replace(",", ".")), "#0.00")
                                ICMSValorPautaUsado = ICMSValorPautaOpeInt
                            End If
                        End If
                    End If

                    ' Only RJ adds the FCP rate to the destination internal rate. Example: a base
                    ' of 1540.00 at 20 plus 2 FCP gives 338.80, against 308.00 for other UFs.
                    If UF = "RJ" Then
                        ValorICMSSubsDestino = Format(Val(ValorBaseICMSST.Replace(",", ".")) * (Val(ICMSAliqOpeInt.Replace(",", ".")) + Val(AliqOpeIntFCP.Replace(",", "."))) / 100, "#0.00")
                    Else
                        ValorICMSSubsDestino = Format(Val(ValorBaseICMSST.Replace(",", ".")) * Val(ICMSAliqOpeInt.Replace(",", ".")) / 100, "#0.00")
                    End If

                    ' The amount owed is destination ST minus own-operation ICMS, for example
                    ' 338.80 - 96.00 = 242.80. A negative result is kept and lowers the total.
                    ValorICMSSubsDevido = Format(Val(ValorICMSSubsDestino.Replace(",", ".")) - Val(ValorICMS.Replace(",", ".")), "#0.00")

AcumulaTotal:
                    ' The running total is re-formatted on every qualifying row. This label is
                    ' also the target of the zero-margin alerts.
                    ValorTotalICMSSubs = Format(Val(ValorTotalICMSSubs.Replace(",", ".")) + Val(ValorICMSSubsDevido.ToString.Trim.Replace(",", ".")), "#0.00")

                Else
                    ' Rows outside the rule are logged only in silent mode and add nothing to the
                    ' total.
                    If ModoSilencioso Then
                        ListaOcorrencias = ListaOcorrencias & vbCrLf & "Produto: " & CodigoProdutoEfetivado & " - Ignorado (Produto não pertence a Substituição Tributaria)"
                    End If
                End If

                '--------------------------- GRAVAR VALORES COLUNAS DA GRID -----------------------
                DataGridItens.Rows(Item).Cells("ValorBaseICMSCalculado").Value = Format(Val(ValorBaseICMS.ToString.Trim.Replace(",", ".")), "#0.00")

                ' These writes run for every row, whether or not it qualified. Skipped rows show
                ' zero bases and values but still report the tax parameters the procedure
                ' returned.
                DataGridItens.Rows(Item).Cells("ValorICMSCalculado").Value = Format(Val(ValorICMS.ToString.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("ValorBaseICMSSubsCalculado").Value = Format(Val(ValorBaseICMSST.ToString.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("ValorICMSSubsCalculado").Value = Format(Val(ValorICMSSubsDevido.ToString.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("ICMSReducOpeIntUsadoCalculo").Value = Format(Val(ICMSReducOpeInt.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("ICMSAliqOpeIntUsadoCalculo").Value = Format(Val(ICMSAliqOpeInt.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("ICMSAliqFinalOpeIntUsadoCalculo").Value = Format(Val(ICMSAliqFinalOpeInt.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("IVAAjustadoUsadoCalculo").Value = Format(Val(IVAAjustado.Trim.Replace(",", ".")), "#0.00")

                DataGridItens.Rows(Item).Cells("IVAOpeIntUsadoCalculo").Value = Format(Val(IVAOpeInt.Trim.Replace(",", ".")), "#0.00")

                ' CST is written as trimmed text, without numeric formatting.
                DataGridItens.Rows(Item).Cells("CSTUsadoCalculo").Value = CST.Trim

                DataGridItens.Rows(Item).Cells("ICMSValorPautaOpeIntUsadoCalculo").Value = Format(Val(ICMSValorPautaUsado.Trim.Replace(",", ".")), "#0.00")

            Next

        Catch myException As System.Data.OleDb.OleDbException
            ' A database error is reported with this prefix. Any error stops the remaining rows;
            ' rows already written keep their values, and the return holds the total accumulated
            ' so far.
            Dim ErrorMessage As String = "Mensagem do Banco de Dados: " & myException.Message
            If ModoSilencioso Then
                ListaOcorrencias = ListaOcorrencias & vbCrLf & ErrorMessage
            Else
                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        Catch ex As Exception
            ' Silent mode logs the prefixed text, while interactive mode shows only ex.Message.
            Dim ExceptionMenssg As String = "ERRO: " & ex.Message
            If ModoSilencioso Then
                ListaOcorrencias = ListaOcorrencias & vbCrLf & ExceptionMenssg
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            End If
        Finally
            ' Closing in Finally releases the connection whether the loop finished or failed.
            If OleDbConnection1.State = ConnectionState.Open Then OleDbConnection1.Close()

        End Try

        Return ValorTotalICMSSubs

    End Function


End Class
