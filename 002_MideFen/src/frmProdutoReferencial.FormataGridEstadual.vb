' Formats the dtgIEstadual grid after its columns are bound. It hides some optional tax columns,
' sets header text through a column dictionary from a Produtos instance, sizes the columns to
' their content, and sets the editing and selection behavior before calling AtivarColunasGrid.
' Every column named without a Contains check must already exist in the grid.
Imports System.ComponentModel

Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography
Imports System.Math
Imports System.Windows.Forms
Imports TORROREXCripto.Classes


Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    Private Sub FormataDataGridIEstadual()

        If dtgIEstadual.Columns.Contains("CSOSN") = True Then
            dtgIEstadual.Columns("CSOSN").Visible = False
        End If

        ' If any one of the three IBPT rate columns is present, all three are looked up and hidden
        ' together.
        If dtgIEstadual.Columns.Contains("AliqIBPTFedNac") Or dtgIEstadual.Columns.Contains("AliqIBPTFedImp") Or dtgIEstadual.Columns.Contains("AliqIBPTEst") = True Then
            dtgIEstadual.Columns("AliqIBPTFedNac").Visible = False
            dtgIEstadual.Columns("AliqIBPTFedImp").Visible = False
            dtgIEstadual.Columns("AliqIBPTEst").Visible = False
        End If

        If dtgIEstadual.Columns.Contains("cnpjcpfMandatorio") = True Then
            dtgIEstadual.Columns("cnpjcpfMandatorio").Visible = False
        End If

        ' These header texts are overwritten by the lookup loop below for any column at index 1 or
        ' later.
        dtgIEstadual.Columns("ICMSAliqOpeInt").HeaderText = "ICMSAliqOpeIntInd"
        dtgIEstadual.Columns("ICMSReducOpeInt").HeaderText = "ICMSReducOpeIntInd"
        dtgIEstadual.Columns("ICMSAliqFinalOpeInt").HeaderText = "ICMSAliqFinalOpeIntInd"
        dtgIEstadual.Columns("IVAOpeInt").HeaderText = "IVAOpeIntInd"
        dtgIEstadual.Columns("ICMSValorPautaOpeInt").HeaderText = "ICMSValorPautaOpeIntInd"
        dtgIEstadual.Columns("LeiICMSOpetInt").HeaderText = "LeiICMSOpetIntInd"
        dtgIEstadual.Columns("IVAAjustado").HeaderText = "IVAAjustadoInd"
        dtgIEstadual.Columns("IVAAjustadoImp").HeaderText = "IVAAjustadoImpInd"
        dtgIEstadual.Columns("CST").HeaderText = "CSTAtc"

        Dim exibir As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        ' The lookup is keyed on each column's trimmed Name under the "Cadastro" context, not on
        ' its header. Because the loop starts at index 1, the first column keeps its current
        ' header.
        For i As Integer = 1 To dtgIEstadual.Columns.Count - 1
            dtgIEstadual.Columns(i).HeaderText = exibir.DicionarioColunasGridSefaz((dtgIEstadual.Columns(i).Name.Trim), "Cadastro")
        Next

        ' Both branches set AllCells, so every column is sized to fit its header and all of its
        ' cells.
        For i As Integer = 0 To dtgIEstadual.ColumnCount - 1
            If i = dtgIEstadual.ColumnCount - 1 Then
                dtgIEstadual.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            Else
                dtgIEstadual.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If

        Next

        ' Null cell values are shown as blank text.
        dtgIEstadual.DefaultCellStyle.NullValue = ""

        dtgIEstadual.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dtgIEstadual.AllowUserToAddRows = False
        dtgIEstadual.AllowUserToDeleteRows = False
        dtgIEstadual.ReadOnly = True
        ' The grid is left editable as a whole.
        dtgIEstadual.ReadOnly = False

        dtgIEstadual.AllowUserToResizeColumns = True
        dtgIEstadual.AllowUserToResizeRows = False
        dtgIEstadual.MultiSelect = False
        dtgIEstadual.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dtgIEstadual.RowHeadersVisible = False

        AtivarColunasGrid()

    End Sub

End Class
