' Rewrites the two-digit situation codes in the ProdutosSefaz table of a DataSet into three-digit
' codes, editing each row in place so the caller sees the new values. Which mapping table applies
' to SaidaCST depends on the form's check boxes and an optional flag. SaidaCSTECF always goes
' through the table used by the SAT/NFC-e/final-consumer branch.
Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every row from index 0, so an empty table runs no iterations. Passing CarregaImposto
    ''' as True selects the first mapping table even when ckbXML and chkSaidas are unchecked.
    ''' </summary>
    Private Sub DeParaSimplesNacional(ByRef dtgIEstadual_SN As DataSet, Optional ByVal CarregaImposto As Boolean = False)
        Dim x As Integer = 0
        Dim CST As String
        For i = x To dtgIEstadual_SN.Tables("ProdutosSefaz").Rows.Count - 1
            CST = dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST")

            ' The first table takes precedence: when ckbXML, chkSaidas or the flag is set, the
            ' SAT, NFC-e and final-consumer boxes are never consulted. When none of the six
            ' conditions holds, SaidaCST keeps its value. Example: with ckbXML checked, "10"
            ' becomes "201".
            If ckbXML.Checked = True Or chkSaidas.Checked = True Or CarregaImposto Then
                Select Case CST
                    Case "00"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "101"
                    Case "10"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "201"
                    Case "20"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "101"
                    Case "30"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "203"
                    Case "40"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "103"
                    Case "41"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "400"
                    Case "50"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "51"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "60"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "500"
                    Case "70"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "201"
                    Case "90"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "900"
                    Case Else
                        ' Unmatched codes are written back unchanged. None of the outputs is a
                        ' two-digit key, so already converted codes such as "101" pass through
                        ' untouched and a second run over the same rows changes nothing.
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST")
                End Select
            ElseIf ckbSAT.Checked = True Or ckbNFCe.Checked = True Or ckbConsumidorFinal.Checked Then
                ' This table sends more codes to "500" or "900" than the first does. For example,
                ' "10" yields "500" here instead of "201", and "40" yields "900" instead of "103".
                ' It tests the row value directly, which is the same value read into CST above.
                Select Case dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST")
                    Case "00"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "10"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "500"
                    Case "20"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "30"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "900"
                    Case "40"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "900"
                    Case "41"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "400"
                    Case "50"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "51"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "102"
                    Case "60"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "500"
                    Case "70"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "500"
                    Case "90"
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = "900"
                    Case Else
                        dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST") = dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCST")
                End Select
            End If

            ' SaidaCSTECF is converted on every row regardless of the check boxes or the flag,
            ' always with the same table as the branch above. For example, "30" becomes "900".
            Select Case dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF")
                Case "00"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "102"
                Case "10"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "500"
                Case "20"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "102"
                Case "30"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "900"
                Case "40"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "900"
                Case "41"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "400"
                Case "50"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "102"
                Case "51"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "102"
                Case "60"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "500"
                Case "70"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "500"
                Case "90"
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = "900"
                Case Else
                    ' As with SaidaCST, unmatched or already converted values stay as they are, so
                    ' repeated runs leave this column stable.
                    dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF") = dtgIEstadual_SN.Tables("ProdutosSefaz").Rows(i)("SaidaCSTECF")
            End Select
        Next
    End Sub
End Class
