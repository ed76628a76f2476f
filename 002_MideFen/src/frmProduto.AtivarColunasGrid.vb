' Adjusts the form's state ICMS product grid in two stages: it first rewrites output (Saida*)
' cells row by row, then sets which columns show and colors each column group. The row rewrites
' depend on the ticked operation and output checkboxes, the states chosen in cmbUFImp and
' cmbUFImpSN, IndAtiv and the RegimeEspecial* flags. For RJ the same loop also edits
' dtgIEstadual_SN at the same row index. SaidaCSTOriginal and
' SaidaICMSAliqConsFinalReducaoOriginal serve as per-row snapshots, so a later call can bring back
' values that the special branches overwrote. Visibility and style writes that come later override
' earlier ones, so the order of the blocks decides how CreditoOutorgado and ArtigoCreditoOutorgado
' end up.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security
Imports Excel = Microsoft.Office.Interop.Excel ' Importa a Microsoft.Office.Interop.Excel dando a ela o nome de Excel
Imports TORROREXCripto.Criptografia
Imports Ionic.Utils.Zip
Imports RestSharp 'Scannear


Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

#Region "****ATIVAR COLUNAS GRID****"

    ''' <summary>
    ''' Runs the row rewrites first and the column visibility and styling after them. Apart from the
    ''' few columns guarded by Columns.Contains, every column named here is indexed directly, so the
    ''' grid must define all of them.
    ''' </summary>
    Private Sub AtivarColunasGrid(ByRef dtgIEstadual As DataGridView)

        ' The rest of the method indexes columns by name, so a grid without columns is left
        ' untouched. A grid that has columns but no rows skips the loop and still gets its
        ' visibility and colors set.
        If dtgIEstadual.Columns.Count = 0 Then Exit Sub

        '***************************TARGET DA VERSÃO DO RJ QUE PODE ALTERAR CONSUMIDOR FINAL PPRA NFE******************************
        Dim ConsFinRJ As String = "0"

        ' Each row goes through every block below in order, so a cell written by an earlier block
        ' is what the later blocks read. When the loop ends, ConsFinRJ holds the value from the
        ' last row, or "0" if there were no rows.
        For i As Integer = 0 To dtgIEstadual.Rows.Count - 1

            ' An empty ECF rate is written as "0", so the zero test on this cell further down
            ' treats a blank rate as zero.
            If dtgIEstadual.Columns.Contains("SaidaICMSAliqECF") Then
                If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value.ToString.Length = 0 Then
                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "0"
                End If
            End If

            ' ConsFinRJ is reset to "0" for each row, so a row that matches none of these three
            ' tests keeps "0". The tests run in order: a row with ECF
            ' CST 40, CST 20 and ECF rate 11 gets "0" from the first test. With the box unticked,
            ' ConsFinRJ stays "0".
            ConsFinRJ = "0"
            If ckbConsumidorFinal.Checked Then
                If dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = "40" And
                    dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "20" Then
                    ConsFinRJ = "0"
                ElseIf dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "20" And
                        dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "11" Then
                    ' This is the only branch that sets ConsFinRJ to "1". A "1" stops the
                    ' consumer-final box alone from triggering the CST 40 and CST 00 rewrites
                    ' below, although SAT or NFCe can still trigger them.
                    ConsFinRJ = "1"
                ElseIf RegimeEspecialICMS2 = "S" Then
                    ConsFinRJ = "0"
                End If
            End If

            ' Only rows that have a non-empty ECF CST enter the rewrite-or-restore logic. Other
            ' rows keep their SaidaCST and reduction, and their snapshot columns are not updated.
            If dtgIEstadual.Columns.Contains("SaidaCSTECF") Then
                If dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value.ToString.Length <> 0 Then
                    ' And binds tighter than Or, so the last clause reads SAT Or NFCe Or
                    ' (ConsumidorFinal And ConsFinRJ = "0"). Example: ECF CST "40", ECF rate 0 and
                    ' only NFCe ticked sets SaidaCST to "40" and SaidaICMSAliq to "0,00". This
                    ' branch does not touch the reduction or the snapshot columns.
                    If dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = "40" And
                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = 0 And
                    (ckbSAT.Checked Or ckbNFCe.Checked Or ckbConsumidorFinal.Checked And ConsFinRJ = "0") Then
                        dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "40"
                        dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = "0,00"
                    Else
                        ' The three "4,5", "4,7" and "5,5" rates count only when
                        ' RegimeEspecialICMS2 is "S". The "3,2" and "3,69" rates count when
                        ' RegimeEspecialICMS or RegimeEspecialICMSDePara is "S". The same
                        ' SAT/NFCe/consumer-final clause as above must also hold. Example:
                        ' RegimeEspecialICMS2 "S", ECF rate "4,7" and SAT ticked gives CST "00"
                        ' with reduction "0,00". A rate of "4,5" with only RegimeEspecialICMS "S"
                        ' does not match.
                        If (RegimeEspecialICMS2 = "S" And dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "4,5" Or
                       RegimeEspecialICMS2 = "S" And dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "4,7" Or
                       RegimeEspecialICMS2 = "S" And dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "5,5" Or
                       (RegimeEspecialICMS = "S" Or RegimeEspecialICMSDePara = "S") And
                       (dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "3,2" Or
                       dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "3,69")) And
                       (ckbSAT.Checked Or ckbNFCe.Checked Or ckbConsumidorFinal.Checked And ConsFinRJ = "0") Then

                            dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "00"
                            dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = "0,00"
                        Else
                            ' Restores SaidaCST and the reduction from the snapshot columns. On a
                            ' first pass the snapshot is Nothing, so the current value is kept.
                            ' IIf evaluates both operands before it chooses one.
                            dtgIEstadual.Rows(i).Cells("SaidaCST").Value = IIf(dtgIEstadual.Rows(i).Cells("SaidaCSTOriginal").Value Is Nothing, dtgIEstadual.Rows(i).Cells("SaidaCST").Value, dtgIEstadual.Rows(i).Cells("SaidaCSTOriginal").Value)
                            dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = IIf(dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducaoOriginal").Value Is Nothing, dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value, dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducaoOriginal").Value)
                            ' Refreshes the snapshot from the values just restored. Rows that take
                            ' the CST 40 or CST 00 branches skip this step, so their snapshot
                            ' keeps the values from before the rewrite. Example: CST "20" is
                            ' snapshotted; a call with NFCe ticked sets "00"; a later call with
                            ' NFCe unticked restores "20".
                            dtgIEstadual.Rows(i).Cells("SaidaCSTOriginal").Value = dtgIEstadual.Rows(i).Cells("SaidaCST").Value
                            dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducaoOriginal").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value
                        End If
                    End If
                End If
            End If

            ' The RJ adjustments below use columns suffixed by IndAtiv: "0" uses the *0 columns,
            ' "1" the unsuffixed ones and "2" the *2 columns. Any other IndAtiv value skips the
            ' main grid here.
            If cmbUFImp.Text.Trim = "RJ" Then
                If IndAtiv = "0" Then
                    ' Reads as rate "11" Or (ECF CST "40" And CST "20"). When that holds, the
                    ' consumer-final reduction is assigned to itself and stays unchanged;
                    ' otherwise it takes SaidaICMSAliqReducao0. Example: rate "12" with CST "00"
                    ' copies the plain reduction over.
                    If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF0").Value = "11" Or dtgIEstadual.Rows(i).Cells("SaidaCSTECF0").Value = "40" And dtgIEstadual.Rows(i).Cells("SaidaCST0").Value = "20" Then
                        dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value
                    Else
                        dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducao0").Value
                    End If
                ElseIf IndAtiv = "1" Then
                    ' A DBNull entry CST skips the row, and so does an entry CST of "51", which
                    ' the RJ Varejo benefit branch further down writes. Only other CSTs get the
                    ' reduction rule.
                    If Not IsDBNull(dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value) Then
                        If dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value <> "51" Then
                            If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "11" Or dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = "40" And dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "20" Then
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value
                            Else
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducao").Value
                            End If
                        End If
                    End If
                ElseIf IndAtiv = "2" Then
                    ' The row is processed if any one of the three *2 columns exists, and then all
                    ' three *2 cells are read.
                    If dtgIEstadual.Columns.Contains("SaidaICMSAliqECF2") Or dtgIEstadual.Columns.Contains("SaidaCSTECF2") Or dtgIEstadual.Columns.Contains("SaidaCST2") Then
                        If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF2").Value = "11" Or dtgIEstadual.Rows(i).Cells("SaidaCSTECF2").Value = "40" And dtgIEstadual.Rows(i).Cells("SaidaCST2").Value = "20" Then
                            dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value
                        Else
                            dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducao2").Value
                        End If
                    End If
                End If
                ' This block sits inside the RJ test for cmbUFImp, so dtgIEstadual_SN changes only
                ' when both combos show RJ. It uses the main grid's row index i, so the second
                ' grid needs at least as many rows as this one.
                If cmbUFImpSN.Text.Trim = "RJ" Then
                    If IndAtiv = "0" Then
                        ' The existence test checks the unsuffixed column names, while the cells
                        ' it reads and writes are the *0 columns.
                        If dtgIEstadual_SN.Columns.Contains("SaidaICMSAliqECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCSTECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCST") Then
                            If dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqECF0").Value = "11" Or dtgIEstadual_SN.Rows(i).Cells("SaidaCSTECF0").Value = "40" And dtgIEstadual_SN.Rows(i).Cells("SaidaCST0").Value = "20" Then
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value
                            Else
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao0").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqReducao0").Value
                            End If
                        End If
                    ElseIf IndAtiv = "1" Then
                        If dtgIEstadual_SN.Columns.Contains("SaidaICMSAliqECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCSTECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCST") Then
                            ' Same rule as the main grid's IndAtiv "1" case, but with no check on
                            ' the entry CST.
                            If dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqECF").Value = "11" Or dtgIEstadual_SN.Rows(i).Cells("SaidaCSTECF").Value = "40" And dtgIEstadual_SN.Rows(i).Cells("SaidaCST").Value = "20" Then
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value
                            Else
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqReducao").Value
                            End If
                        End If
                    ElseIf IndAtiv = "2" Then
                        If dtgIEstadual_SN.Columns.Contains("SaidaICMSAliqECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCSTECF") Or dtgIEstadual_SN.Columns.Contains("SaidaCST") Then
                            ' The guard again checks unsuffixed names, while the *2 cells are
                            ' used.
                            If dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqECF2").Value = "11" Or dtgIEstadual_SN.Rows(i).Cells("SaidaCSTECF2").Value = "40" And dtgIEstadual_SN.Rows(i).Cells("SaidaCST2").Value = "20" Then
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value
                            Else
                                dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqConsFinalReducao2").Value = dtgIEstadual_SN.Rows(i).Cells("SaidaICMSAliqReducao2").Value
                            End If
                        End If
                    End If
                End If
            End If
            ' The special-benefit rewrites run only for RJ or MG with chkBeneficioEspecial ticked.
            ' Varejo takes priority over the output-type branches.
            If cmbUFImp.Text.Trim = "RJ" Or cmbUFImp.Text.Trim = "MG" Then
                If chkBeneficioEspecial.Checked Then
                    ' With Varejo ticked, the entry benefit cells are overwritten with fixed
                    ' values for the state, whatever the row held before. RJ gets CST 51 with zero
                    ' reduction and rate; MG gets CST 40.
                    If chkVarejo.Checked Then
                        If cmbUFImp.Text.Trim = "RJ" Then
                            dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value = "51"
                            dtgIEstadual.Rows(i).Cells("ICMSReducBenefEspEntradaVar").Value = "0,00"
                            dtgIEstadual.Rows(i).Cells("AliqBenefEspEntradaVar").Value = "0,00"
                            dtgIEstadual.Rows(i).Cells("LeiBenefEspEntradaVar").Value = "DECRETO 38.938/2006"
                        ElseIf cmbUFImp.Text.Trim = "MG" Then
                            dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value = "40"
                            dtgIEstadual.Rows(i).Cells("ICMSReducBenefEspEntradaVar").Value = "0,00"
                            dtgIEstadual.Rows(i).Cells("AliqBenefEspEntradaVar").Value = "0,00"
                            dtgIEstadual.Rows(i).Cells("LeiBenefEspEntradaVar").Value = " ITEM 13 DA PARTE 1 DO ANEXO I DO RICMS/MG"
                        End If
                    Else
                        ' XML, SAT, NFCe or consumer final all take this branch first, so the
                        ' later chkSaidas branch never sees those boxes.
                        If ckbXML.Checked Or ckbSAT.Checked Or ckbNFCe.Checked Or ckbConsumidorFinal.Checked Then
                            ' A CST of 40 or 51 zeroes the consumer-final reduction, the output
                            ' rate and the ECF rate. The CSTs themselves stay as they are.
                            If dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "40" Or dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "51" Then
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "0,00"
                            Else
                                ' This is a numeric comparison, so a zero benefit reduction leaves
                                ' the row unchanged through the empty Else.
                                If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducaoBenefEsp").Value <> 0 Then
                                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducaoBenefEsp").Value
                                    ' This test compares against the string "0". Example: a
                                    ' reduction of "33,33" sets SaidaCST, the entry benefit CST
                                    ' and the output benefit CST to "20". Otherwise the entry CST
                                    ' copies the output benefit CST.
                                    If dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value <> "0" Then
                                        dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "20"
                                        dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value = "20"
                                        dtgIEstadual.Rows(i).Cells("CSTBenefEspSaida").Value = "20"
                                    Else
                                        dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value = dtgIEstadual.Rows(i).Cells("CSTBenefEspSaida").Value
                                    End If
                                    ' SaidaCST and SaidaICMSAliq are assigned to themselves and
                                    ' keep their values.
                                    dtgIEstadual.Rows(i).Cells("SaidaCST").Value = dtgIEstadual.Rows(i).Cells("SaidaCST").Value
                                    ' The ECF CST follows the entry benefit CST set just above, so
                                    ' a non-zero reduction ends with ECF CST "20".
                                    dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = dtgIEstadual.Rows(i).Cells("CSTBenefEspEntradaVar").Value
                                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value
                                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = dtgIEstadual.Rows(i).Cells("AliqBenefEspSaida").Value
                                    dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducaoBenefEsp").Value
                                    ' The FCP law text is cleared, and the benefit law text
                                    ' replaces the output ICMS law.
                                    dtgIEstadual.Rows(i).Cells("SaidaLeiICMSFCP").Value = ""
                                    dtgIEstadual.Rows(i).Cells("SaidaLeiICMS").Value = dtgIEstadual.Rows(i).Cells("LeiBenefEspSaida").Value
                                Else
                                End If
                            End If
                        ElseIf ckbECF.Checked Then
                            ' With only ECF among the output types, a CST of 40 or 51 zeroes the
                            ' three rates. Any other CST gets the output benefit rate as its
                            ' consumer-final reduction, not the benefit reduction.
                            If dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "40" Or dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "51" Then
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "0,00"
                            Else
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("AliqBenefEspSaida").Value
                            End If
                        ElseIf chkSaidas.Checked Or ckbSAT.Checked Or ckbNFCe.Checked Or ckbConsumidorFinal.Checked Then
                            ' This branch is reached only through chkSaidas, because its other
                            ' boxes were already caught by the first branch.
                            If dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "40" Or dtgIEstadual.Rows(i).Cells("SaidaCST").Value = "51" Then
                                dtgIEstadual.Rows(i).Cells("SaidaCST").Value = dtgIEstadual.Rows(i).Cells("SaidaCST").Value
                                ' The ECF CST mirrors SaidaCST, and all four rate cells are
                                ' zeroed, including SaidaICMSAliqReducao.
                                dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = dtgIEstadual.Rows(i).Cells("SaidaCST").Value
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducao").Value = "0,00"
                                dtgIEstadual.Rows(i).Cells("SaidaLeiICMSFCP").Value = ""
                                dtgIEstadual.Rows(i).Cells("SaidaLeiICMS").Value = dtgIEstadual.Rows(i).Cells("LeiBenefEspSaida").Value
                            Else
                                dtgIEstadual.Rows(i).Cells("SaidaCST").Value = dtgIEstadual.Rows(i).Cells("SaidaCST").Value
                                ' Any other CST takes its ECF CST, ECF rate, reduction and law
                                ' from the output benefit columns. The FCP law is cleared.
                                dtgIEstadual.Rows(i).Cells("SaidaCSTECF").Value = dtgIEstadual.Rows(i).Cells("CSTBenefEspSaida").Value
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliq").Value
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqECF").Value = dtgIEstadual.Rows(i).Cells("AliqBenefEspSaida").Value
                                dtgIEstadual.Rows(i).Cells("SaidaICMSAliqConsFinalReducao").Value = dtgIEstadual.Rows(i).Cells("SaidaICMSAliqReducaoBenefEsp").Value
                                dtgIEstadual.Rows(i).Cells("SaidaLeiICMSFCP").Value = ""
                                dtgIEstadual.Rows(i).Cells("SaidaLeiICMS").Value = dtgIEstadual.Rows(i).Cells("LeiBenefEspSaida").Value
                            End If
                        End If
                    End If
                End If
            End If

        Next

        ' The RE columns are hidden whenever they exist, whatever boxes are ticked.
        If dtgIEstadual.Columns.Contains("SaidaCSTRE") Then
            dtgIEstadual.Columns("SaidaCSTRE").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("SaidaICMSAliqECFRE") Then
            dtgIEstadual.Columns("SaidaICMSAliqECFRE").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("SaidaLeiICMSRE") Then
            dtgIEstadual.Columns("SaidaLeiICMSRE").Visible = False
        End If

        ' The = binds tighter than Or, so the test is TodasEntradas Or Inter Or (InterSaidas =
        ' True), which is a plain OR of the three boxes. Every interstate column below follows the
        ' same rule.
        dtgIEstadual.Columns("SaidaCSTInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("CSTBenefEspSaidaInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqConfaz").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("IVAConfaz").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoConfaz").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoImpConfaz").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSConfaz").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("AliqBenefEspSaidaInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("LeiBenefEspSaidaInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpeInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSValorPautaOpeIntInterEst").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterAliq1").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterReduc1").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterAliq2").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterReduc2").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterAliq3").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInterReduc3").Visible = IIf(chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked = True, True, False)
        ' Interstate slots 4 to 6 are always hidden, but they are still styled below.
        dtgIEstadual.Columns("ICMSReducOpeInterAliq4").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc4").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterAliq5").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc5").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterAliq6").Visible = False
        dtgIEstadual.Columns("ICMSReducOpeInterReduc6").Visible = False
        ' Inter or InterSaidas hides the granted-credit columns here. The Industria, output,
        ' Varejo and Atacado blocks further down can show them again, and the last write wins.
        If chkInter.Checked Or chkInterSaidas.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").Visible = False
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = False
        End If
        ' Industria columns show when all entries or Industria is ticked.
        dtgIEstadual.Columns("IVAOpeInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSValorPautaOpeInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        ' This column is optional in the grid, so it is guarded in both places it is used.
        If dtgIEstadual.Columns.Contains("ICMSValorPautaIndQtdeProduto") Then
            dtgIEstadual.Columns("ICMSValorPautaIndQtdeProduto").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        End If
        dtgIEstadual.Columns("IVAAjustado").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoImp").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("Artigo").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("CSTInd").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeIntFCP").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaInd").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqFinalOpeInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetIntFCP").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetInt").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("CSTBenefEspEntradaInd").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("AliqBenefEspEntradaInd").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        dtgIEstadual.Columns("LeiBenefEspEntradaInd").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        ' Inside this If, the IIf is always True, so Industria always shows the granted-credit
        ' columns.
        If chkIndustria.Checked = True Then
            dtgIEstadual.Columns("CreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkIndustria.Checked = True, True, False)
        End If


        ' Flags for the output column groups. Each one starts False and is set by the ticked
        ' boxes, then applied to its column in one step.
        Dim ChkSaidasNi As Boolean = False
        Dim ChkSaidasConsFin As Boolean = False
        Dim ChkSaidasECFNi As Boolean = False
        Dim ChkSaidasNiSN As Boolean = False
        Dim ChkSaidasReducaoNi As Boolean = False
        Dim ChkSaidasECFBE As Boolean = False
        Dim ChkSaidasCESTNi As Boolean = False
        Dim ChkSaidasNFCe As Boolean = False

        ' chkSaidas shows every output group, whatever else is ticked.
        If chkSaidas.Checked Then
            ChkSaidasNi = True
            ChkSaidasConsFin = True
            ChkSaidasECFNi = True
            ChkSaidasNiSN = True
            ChkSaidasReducaoNi = True
            ChkSaidasECFBE = True
            ChkSaidasCESTNi = True
            ChkSaidasNFCe = True
        Else
            If ckbConsumidorFinal.Checked Then
                ' Both branches set the same five flags, so the last row's ConsFinRJ does not
                ' change the result.
                If ConsFinRJ = "0" Then
                    ChkSaidasNi = True
                    ChkSaidasConsFin = True
                    ChkSaidasECFNi = True
                    ChkSaidasNiSN = True
                    ChkSaidasCESTNi = True
                Else
                    ChkSaidasNi = True
                    ChkSaidasConsFin = True
                    ChkSaidasNiSN = True
                    ChkSaidasCESTNi = True
                    ChkSaidasECFNi = True
                End If
            End If
            ' With the special benefit ticked, these output types show the ECF CST instead of
            ' SaidaCST.
            If ckbSAT.Checked Or ckbNFCe.Checked Or ckbXML.Checked Then
                If chkBeneficioEspecial.Checked Then
                    ChkSaidasECFBE = True
                Else
                    ChkSaidasNi = True
                End If
            End If
            ' The consumer-final reduction column also shows for SAT or NFCe without the
            ' consumer-final box.
            If ckbSAT.Checked Or ckbNFCe.Checked Then
                ChkSaidasConsFin = True
            End If
            If ckbSAT.Checked Or ckbECF.Checked Or ckbNFCe.Checked Then
                ChkSaidasECFNi = True
            End If

            ' The output rate and CEST show for SAT, NFCe or XML. The reduction column shows for
            ' XML only.
            If ckbSAT.Checked Or ckbNFCe.Checked Or ckbXML.Checked Then
                ChkSaidasNiSN = True
                ChkSaidasCESTNi = True
            End If
            If ckbXML.Checked Then
                ChkSaidasReducaoNi = True
            End If
            'SOMENTE BENEFICIO ESPECIAL RJ
            If ckbECF.Checked Then
                ChkSaidasECFBE = True
            End If
            ' The FCP rate column shows only for NFCe or chkSaidas.
            If ckbNFCe.Checked Then
                ChkSaidasNFCe = True
            End If
        End If
        ' Applies the computed flags to their columns. A flag that no box set hides its column.
        dtgIEstadual.Columns("SaidaCST").Visible = ChkSaidasNi
        dtgIEstadual.Columns("SaidaCSTECF").Visible = ChkSaidasECFBE
        dtgIEstadual.Columns("SaidaICMSAliq").Visible = ChkSaidasNiSN
        dtgIEstadual.Columns("SaidaICMSAliqFCP").Visible = ChkSaidasNFCe
        dtgIEstadual.Columns("SaidaICMSAliqReducao").Visible = ChkSaidasReducaoNi
        dtgIEstadual.Columns("SaidaICMSAliqECF").Visible = ChkSaidasECFNi

        ' These output benefit columns are always hidden. They only supply the values the loop
        ' copies into the visible output cells.
        If dtgIEstadual.Columns.Contains("CSTBenefEspSaida") Then
            dtgIEstadual.Columns("CSTBenefEspSaida").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("SaidaICMSAliqReducaoBenefEsp") Then
            dtgIEstadual.Columns("SaidaICMSAliqReducaoBenefEsp").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("AliqBenefEspSaida") Then
            dtgIEstadual.Columns("AliqBenefEspSaida").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("LeiBenefEspSaida") Then
            dtgIEstadual.Columns("LeiBenefEspSaida").Visible = False
        End If
        ' Law texts, the FEEF flag and the effective rate show only with chkSaidas, not with the
        ' individual output types.
        dtgIEstadual.Columns("SaidaLeiICMSFCP").Visible = chkSaidas.Checked
        dtgIEstadual.Columns("SaidaICMSAliqConsFinalReducao").Visible = ChkSaidasConsFin
        dtgIEstadual.Columns("SaidaLeiICMS").Visible = chkSaidas.Checked
        dtgIEstadual.Columns("flagFEEF").Visible = chkSaidas.Checked
        dtgIEstadual.Columns("ICMSAliqEfetiva").Visible = chkSaidas.Checked
        dtgIEstadual.Columns("CEST").Visible = ChkSaidasCESTNi
        ' Any output type shows the granted-credit columns. This can override the
        ' Inter/InterSaidas hide above, and Varejo or Atacado below apply their own rule
        ' afterwards.
        If chkSaidas.Checked Or ckbXML.Checked Or ckbSAT.Checked Or ckbNFCe.Checked _
        Or ckbECF.Checked Or ckbConsumidorFinal.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").Visible = True
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = True
        End If
        ' Varejo columns follow the TodasEntradas Or Varejo rule, with the IIf pattern used for
        ' the other groups.
        dtgIEstadual.Columns("IVAOpeIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSValorPautaOpeIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoImpVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ArtigoVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)

        ' The cBenef CST columns are hidden when any entry or interstate box is ticked. They show
        ' when only output boxes, or no boxes, are ticked.
        If chkVarejo.Checked Or chkAtacado.Checked Or chkVarejo.Checked Or chkTodasEntradas.Checked Or chkInter.Checked Or chkInterSaidas.Checked Then
            If dtgIEstadual.Columns.Contains("SaidaCST_cBenef") Then
                dtgIEstadual.Columns("SaidaCST_cBenef").Visible = False
            End If
            If dtgIEstadual.Columns.Contains("SaidaCSTECF_cBenef") Then
                dtgIEstadual.Columns("SaidaCSTECF_cBenef").Visible = False
            End If
        Else
            If dtgIEstadual.Columns.Contains("SaidaCST_cBenef") Then
                dtgIEstadual.Columns("SaidaCST_cBenef").Visible = True
            End If
            If dtgIEstadual.Columns.Contains("SaidaCSTECF_cBenef") Then
                dtgIEstadual.Columns("SaidaCSTECF_cBenef").Visible = True
            End If
        End If

        ' Product and the *1 article columns are always hidden when they exist.
        If dtgIEstadual.Columns.Contains("Produto") Then
            dtgIEstadual.Columns("Produto").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("Artigo1") Then
            dtgIEstadual.Columns("Artigo1").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("ArtigoVar1") Then
            dtgIEstadual.Columns("ArtigoVar1").Visible = False
        End If
        If dtgIEstadual.Columns.Contains("ArtigoAtc1") Then
            dtgIEstadual.Columns("ArtigoAtc1").Visible = False
        End If
        dtgIEstadual.Columns("CSTVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("CSTBenefEspEntradaVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("AliqBenefEspEntradaVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetIntFCPVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetIntVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        dtgIEstadual.Columns("LeiBenefEspEntradaVar").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        ' Inside this If the IIf is always True, so Varejo shows the granted-credit columns.
        If chkVarejo.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkVarejo.Checked = True, True, False)
        End If
        ' Atacado columns, including the plain CST column, follow TodasEntradas Or Atacado.
        dtgIEstadual.Columns("IVAOpeIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSValorPautaOpeIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("IVAAjustadoImpAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ArtigoAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("CST").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducOpeIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetIntFCPAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("LeiICMSOpetIntAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("CSTBenefEspEntradaAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("AliqBenefEspEntradaAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        dtgIEstadual.Columns("LeiBenefEspEntradaAtc").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        ' Atacado is the last block that touches granted-credit visibility, and it can only show
        ' those columns.
        If chkAtacado.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").Visible = IIf(chkTodasEntradas.Checked Or chkAtacado.Checked = True, True, False)
        End If


        'Definir cores em função das configurações marcadas nos chkbox, cada operação tem uma cor associada/////////////
        Dim IntEstCor As New DataGridViewCellStyle
        ' Each style takes its colors from the checkbox for its operation, so a column group
        ' matches its box. New style objects are built on every call.
        IntEstCor.BackColor = chkInter.BackColor
        IntEstCor.ForeColor = chkInter.ForeColor

        Dim IndCor As New DataGridViewCellStyle
        IndCor.BackColor = chkIndustria.BackColor
        IndCor.ForeColor = chkIndustria.ForeColor

        Dim VarCor As New DataGridViewCellStyle
        VarCor.BackColor = chkVarejo.BackColor
        VarCor.ForeColor = chkVarejo.ForeColor

        Dim AtcCor As New DataGridViewCellStyle
        AtcCor.BackColor = chkAtacado.BackColor
        AtcCor.ForeColor = chkAtacado.ForeColor

        Dim SaiCor As New DataGridViewCellStyle
        ' The output style takes its colors from chkSaidas1, not from chkSaidas.
        SaiCor.BackColor = chkSaidas1.BackColor
        SaiCor.ForeColor = chkSaidas1.ForeColor


        ' All interstate columns get the interstate style, including the always-hidden slots 4 to
        ' 6.
        dtgIEstadual.Columns("SaidaCSTInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("CSTBenefEspSaidaInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSAliqConfaz").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("IVAConfaz").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("IVAAjustadoConfaz").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("IVAAjustadoImpConfaz").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("LeiICMSConfaz").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSAliqOpeInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("AliqBenefEspSaidaInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("LeiBenefEspSaidaInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("LeiICMSOpeInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSValorPautaOpeIntInterEst").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq1").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc1").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq2").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc2").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq3").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc3").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq4").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc4").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq5").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc5").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterAliq6").DefaultCellStyle = IntEstCor
        dtgIEstadual.Columns("ICMSReducOpeInterReduc6").DefaultCellStyle = IntEstCor

        ' Industria columns, including the optional quantity-pauta column under the same Contains
        ' guard.
        dtgIEstadual.Columns("CSTInd").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSAliqOpeInt").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSAliqOpeIntFCP").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSReducOpeInt").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaInd").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSAliqFinalOpeInt").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("IVAOpeInt").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("ICMSValorPautaOpeInt").DefaultCellStyle = IndCor
        If dtgIEstadual.Columns.Contains("ICMSValorPautaIndQtdeProduto") Then
            dtgIEstadual.Columns("ICMSValorPautaIndQtdeProduto").DefaultCellStyle = IndCor
        End If
        dtgIEstadual.Columns("IVAAjustado").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("IVAAjustadoImp").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("Artigo").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("LeiICMSOpetIntFCP").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("LeiICMSOpetInt").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("CSTBenefEspEntradaInd").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("AliqBenefEspEntradaInd").DefaultCellStyle = IndCor
        dtgIEstadual.Columns("LeiBenefEspEntradaInd").DefaultCellStyle = IndCor

        dtgIEstadual.Columns("CSTVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("CSTBenefEspEntradaVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSAliqOpeIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSReducOpeIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("AliqBenefEspEntradaVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("IVAOpeIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ICMSValorPautaOpeIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("IVAAjustadoVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("IVAAjustadoImpVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("ArtigoVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("LeiICMSOpetIntFCPVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("LeiICMSOpetIntVar").DefaultCellStyle = VarCor
        dtgIEstadual.Columns("LeiBenefEspEntradaVar").DefaultCellStyle = VarCor

        ' Output columns take the output style whether or not they are visible.
        dtgIEstadual.Columns("SaidaCST").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaCSTECF").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaICMSAliq").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaICMSAliqFCP").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaICMSAliqReducao").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaICMSAliqECF").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaLeiICMSFCP").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaICMSAliqConsFinalReducao").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("SaidaLeiICMS").DefaultCellStyle = SaiCor
        dtgIEstadual.Columns("CEST").DefaultCellStyle = SaiCor

        dtgIEstadual.Columns("CST").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSAliqOpeIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSAliqOpeIntFCPAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSReducOpeIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSReducBenefEspEntradaAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSAliqFinalOpeIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("IVAOpeIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ICMSValorPautaOpeIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("IVAAjustadoAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("IVAAjustadoImpAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("ArtigoAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("LeiICMSOpetIntFCPAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("LeiICMSOpetIntAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("CSTBenefEspEntradaAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("AliqBenefEspEntradaAtc").DefaultCellStyle = AtcCor
        dtgIEstadual.Columns("LeiBenefEspEntradaAtc").DefaultCellStyle = AtcCor

        ' For granted credit, Industria beats Atacado and Atacado beats Varejo. Example: Industria
        ' and Varejo both ticked gives the Industria colors.
        If chkIndustria.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").DefaultCellStyle = IndCor
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").DefaultCellStyle = IndCor
        ElseIf chkAtacado.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").DefaultCellStyle = AtcCor
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").DefaultCellStyle = AtcCor
        ElseIf chkVarejo.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").DefaultCellStyle = VarCor
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").DefaultCellStyle = VarCor
        End If
        ' Any output type or TodasEntradas overrides that choice with the output style. Example:
        ' Atacado plus NFCe ends with the output colors. If none of these boxes is ticked, the
        ' columns keep their previous style.
        If chkSaidas.Checked Or ckbXML.Checked Or ckbSAT.Checked Or ckbNFCe.Checked _
        Or ckbECF.Checked Or ckbConsumidorFinal.Checked Or chkTodasEntradas.Checked Then
            dtgIEstadual.Columns("CreditoOutorgado").DefaultCellStyle = SaiCor
            dtgIEstadual.Columns("ArtigoCreditoOutorgado").DefaultCellStyle = SaiCor
        End If


    End Sub
#End Region

End Class
