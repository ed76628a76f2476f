' Adds or updates a service line in the invoice item grid and fills its tax fields from a product
' lookup. AlterarItem looks up tax data for the selected product. It uses the first character of
' cmbIND_OPER ("0" marks entrada, "1" marks saida) to pick default tax codes when the lookup
' leaves a field blank. It then sets cmbCodCred from the range the STA code falls in. Insert mode
' appends a 17-value row, either to the bound DataSet's first table or to the grid itself. Edit
' mode overwrites the first table row and recalculates the note totals.
Imports System.Data.OleDb


Imports RestSharp
Imports Ionic.Utils.Zip

Imports MideFen.TORROREXClass
Imports System.Data.SqlClient

Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Funcao "I" appends a new row. Any other value edits only when the grid has a DataSource, so
    ''' an unbound grid gets no item change, though cmbCodCred is still set.
    ''' </summary>
    Private Sub AlterarItem(ByVal Cod_Servico As String, ByVal Funcao As String)

        ' There are 17 slots, indices 0 to 16, filled in grid column order.
        Dim dataGridRow(16) As String
        Dim Cod_Produto As String = ""
        Dim CODIGO_GRUPO As String = ""
        Dim STA As String = ""
        Dim PIS As String = ""
        Dim CST_COFINS As String = ""
        Dim COFINS As String = ""
        Dim REGISTRO_ANVISA As String = ""

        Dim ret As Boolean


        ' When ProdutoServico is blank the lookup is skipped. All tax strings then stay empty, so
        ' the defaults below apply and STA "" falls to the final Else, selecting credit index 0.
        If ProdutoServico.Trim <> "" Then

            Cod_Produto = ProdutoServico

            Dim NF As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)


            ret = NF.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, Mid(cmbIND_OPER.Text, 1, 1), Cod_Produto, CODIGO_GRUPO, STA, PIS, CST_COFINS, COFINS, REGISTRO_ANVISA, BaseSPED, txtCompetencia.Value)

            ' A failed lookup only warns, and the item is still written with default codes.
            If ret = False Then
                MsgBox("Tributações não localizadas!", MsgBoxStyle.Exclamation, "ERRO")
            End If

        End If

        If Funcao = "I" Then

            ' This is the next sequence number: a grid showing 3 rows gives "4".
            dataGridRow(0) = (DataGridItens.Rows.Count + 1).ToString
            dataGridRow(1) = ProdutoServico
            dataGridRow(2) = DescricaoProduto
            dataGridRow(3) = "0,00" 'ALIQUOTA DE ICMS
            dataGridRow(4) = "0,00" 'REDUÇÃO DE BASE

            ' If the first character is neither "0" nor "1", slots 5, 7 and 11 are left unset.
            If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then 'Entrada

                dataGridRow(5) = "03" 'TIPO DE TRIBUTACAO
            ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then 'Saida

                dataGridRow(5) = "" 'TIPO DE TRIBUTACAO

            End If

            dataGridRow(6) = "0" 'ALIQUOTA DE PIS


            If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then 'entrada
                dataGridRow(7) = IIf(STA.Trim = "", "50", STA) 'CODIGO SITUACAO TRIBUTARIA PIS
            ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then 'saida
                dataGridRow(7) = IIf(STA.Trim = "", "01", STA) 'CODIGO SITUACAO TRIBUTARIA PIS
            End If
            dataGridRow(8) = "0,00" 'ALIQUOTA DO COFINS
            dataGridRow(9) = IIf(PIS.Trim = "", "0,00", PIS)
            dataGridRow(10) = "<autom>" 'VALOR PIS


            If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then 'entrada
                dataGridRow(11) = IIf(CST_COFINS.Trim = "", "50", CST_COFINS) 'CODIGO SITUACAO TRIBUTARIA COFINS
            ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then 'saida
                dataGridRow(11) = IIf(CST_COFINS.Trim = "", "01", CST_COFINS) 'CODIGO SITUACAO TRIBUTARIA COFINS
            End If

            dataGridRow(12) = "0,00" 'VALOR COFINS
            dataGridRow(13) = IIf(COFINS.Trim = "", "0,00", COFINS)
            dataGridRow(14) = "<autom>" 'VALOR COFINS
            dataGridRow(15) = IIf(REGISTRO_ANVISA.Trim = "", "", REGISTRO_ANVISA)
            dataGridRow(16) = ""

            ' A bound grid takes the row in its DataSet's first table, so DataSource must be a
            ' DataSet.
            If Not DataGridItens.DataSource Is Nothing Then

                Dim ds As DataSet = DataGridItens.DataSource
                ds.Tables(0).Rows.Add(dataGridRow)

            Else
                DataGridItens.Rows.Add(dataGridRow)

            End If

        Else

            If Not DataGridItens.DataSource Is Nothing Then

                Dim ds As DataSet = DataGridItens.DataSource
                ' Edit mode always targets the first table row, whatever row is selected. Columns
                ' 0, 3 to 6, 8, 10, 12, 14 and 16 keep their current values.
                ds.Tables(0).Rows(0).Item(1) = ProdutoServico
                ds.Tables(0).Rows(0).Item(2) = DescricaoProduto


                If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then 'ENTRADA
                    ds.Tables(0).Rows(0).Item(7) = IIf(STA.Trim = "", "50", STA)
                ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then 'SAIDA
                    ds.Tables(0).Rows(0).Item(7) = IIf(STA.Trim = "", "01", STA)
                End If

                ds.Tables(0).Rows(0).Item(9) = IIf(PIS.Trim = "", "0,00", PIS)

                If Mid(cmbIND_OPER.Text, 1, 1) = "0" Then 'ENTRADA
                    ds.Tables(0).Rows(0).Item(11) = IIf(CST_COFINS.Trim = "", "50", CST_COFINS)
                ElseIf Mid(cmbIND_OPER.Text, 1, 1) = "1" Then 'SAIDA
                    ds.Tables(0).Rows(0).Item(11) = IIf(CST_COFINS.Trim = "", "01", CST_COFINS)
                End If

                ds.Tables(0).Rows(0).Item(13) = IIf(COFINS.Trim = "", "0,00", COFINS)
                ds.Tables(0).Rows(0).Item(15) = IIf(REGISTRO_ANVISA.Trim = "", "", REGISTRO_ANVISA)

                DataGridItens.Refresh()

                ' Totals are recomputed only on this bound edit path.
                Call CalculaTotalBrutoNota(True)

            End If

        End If


        'Conversão PIS/COFINS
        If STA >= "50" And STA <= "56" Then
            ' STA is compared as text, so "50" to "56" covers the two-digit codes in that range.
            ' PIS and COFINS are the raw lookup values, not the grid defaults. For example, regime
            ' "R" with STA "53", PIS "1,65" and COFINS "7,60" selects index 1, while a blank or
            ' different rate selects 2.
            If RegimeTributario = "R" And (PIS <> "1,65" Or COFINS <> "7,60") Then
                cmbCodCred.SelectedIndex = 2
            Else
                cmbCodCred.SelectedIndex = 1
            End If
        ElseIf STA >= "60" And STA <= "67" Then
            cmbCodCred.SelectedIndex = 6
        Else
            ' Any STA outside both ranges, including an empty one, lands here.
            cmbCodCred.SelectedIndex = 0
        End If

    End Sub

End Class
