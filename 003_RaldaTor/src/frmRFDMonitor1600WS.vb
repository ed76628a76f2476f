' Edits and stores the monthly credit and debit card totals per participant for one period, then
' derives register 1600 from them. The date picker picks the period: any change of it reloads the
' grid through btnRefresh_Click. Each edit passes through dtg_CellValidating before the grid keeps
' it. Salvar rewrites the stored rows from the grid and then calls btnR1600_Click, which totals
' the stored rows and replaces register 1600 for the period. Every write path refuses periods from
' 202201 on, and all but btnR1600_Click also refuse a historical-database connection.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataGridView
Imports System.Windows.Forms.DataGridViewCell
Imports System.Data.SqlClient
Imports System.Web.HttpUtility
Imports HtmlAgilityPack
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.Services

Public Class frmRFDMonitor1600WS

    ''' <summary>
    ''' Used only to read and clear the RFD.INI keys in the Activated handler.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Passed unchanged to every R1600WS and R1600 object the form creates.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Used only by btnR1600_Click. Load never fills it, so the caller has to set it before that
    ''' button is used.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsConnectionStringSPED As String = ""

    ''' <summary>
    ''' Runs on every activation. It reads a period left in RFD.INI and then blanks the keys, so a
    ''' given period is applied once only.
    ''' </summary>
    Private Sub frmRFDMonitor1600WS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim ArqINI As String
        Dim vLinha As String

        ArqINI = AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"

        vLinha = Funcoes.INIRead(ArqINI, "MALOTE", "CompetenciaVindaMalote", "")
        If vLinha.Trim.Length <> 0 Then
            ' Changing the picker raises ValueChanged, which reloads the grid for the new period.
            txtDataDe.Text = CDate(vLinha)
            Funcoes.INIWrite(ArqINI, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(ArqINI, "MALOTE", "TipoDOC", "")
        End If
    End Sub

    Private Sub frmR1600WS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the picker on the first day of the current month, for example "01/3/2021". The
        ' assignment raises ValueChanged, so the grid loads as the form opens.
        txtDataDe.Value = "01/" & Now.Month & "/" & Now.Year

        ' The shared default is used only when the caller has set neither string. If just one was
        ' set, both stay as given.
        If MySettingsConnectionStringCENTRALIZADOR = "" And MySettingsConnectionStringSPED = "" Then
            MySettingsConnectionStringCENTRALIZADOR = My.Settings.ConnectionStringDB
            MySettingsConnectionStringSPED = My.Settings.ConnectionStringDB
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Dropping the columns lets PopulaGridR1600WS rebuild the grid from scratch.
        ' FormataDataGrid then recreates the fixed columns if the load added none.
        dtg.Columns.Clear()

        Dim r1600 As New MideFen.R1600WS(CaixaEntrada, My.Settings.ConnectionStringDB)

        r1600.Ano = txtDataDe.Value.Year
        r1600.Mes = txtDataDe.Value.Month
        r1600.PopulaGridR1600WS(dtg)

        FormataDataGrid()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks one edited cell by its column name. Rejected values set the row's ErrorText and
    ''' e.Cancel and jump to Fim, which reports the error. Accepted values are written back to the
    ''' cell.
    ''' </summary>
    Private Sub dtg_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dtg.CellValidating

        Dim vCod_Part As String
        Dim vDescricao As String
        Dim Participante As MideFen.Participante
        Dim rowNumber As Integer


        ' Only values typed by the user are checked, so values loaded from the database or added
        ' by code pass through.
        If Not (dtg.IsCurrentCellInEditMode) Then
            Exit Sub
        End If

        If (dtg.Columns(e.ColumnIndex).Name.ToUpper = "DATA") Then

            If Not (e.FormattedValue.ToString.Length = 0) Then
                ' A date has to be exactly ten characters and parse as a date, for example
                ' "05/03/2021".
                If (e.FormattedValue.ToString.Length <> 10) Or (Not IsDate(e.FormattedValue.ToString)) Then
                    dtg.Rows(e.RowIndex).ErrorText = "Data Inválida, Deve Ser No Formato dd/mm/aaaa !"
                    e.Cancel = True
                    GoTo Fim
                End If
            End If

            ' The date has to fall in the picker's month and year. With March 2021 picked,
            ' "15/04/2021" is rejected.
            If (CDate(e.FormattedValue.ToString).Month <> txtDataDe.Value.Month) Or (CDate(e.FormattedValue.ToString).Year <> txtDataDe.Value.Year) Then
                dtg.Rows(e.RowIndex).ErrorText = "Data Inválida a data deve estar no mês e ano da Data do Formulário!"
                e.Cancel = True
                GoTo Fim
            End If


            Dim data As String
            data = e.FormattedValue.ToString

            If Not IsDate(CDate(data)) Then
                MsgBox("Informe uma Data Valída!", MsgBoxStyle.Information, "MENSAGEM")
            End If

            dtg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End If


        If (dtg.Columns(e.ColumnIndex).Name.ToUpper = "COD_PART") Then
            ' Exactly 14 characters are required, so an empty value is rejected here as well.
            If Not (e.FormattedValue.ToString.Length = 14) Then
                dtg.Rows(e.RowIndex).ErrorText = "Código do Participante Se Informado Deve Ter 14 Caracteres"
                e.Cancel = True
                GoTo Fim
            End If


            vCod_Part = ""
            vCod_Part = e.FormattedValue.ToString
            ' The name is cleared first, so a failed lookup leaves no name from the previous code.
            dtg.Rows(dtg.CurrentRow.Index).Cells("Descricao").Value = ""

            If Not (vCod_Part.Trim.Length = 0) Then
                Participante = New MideFen.Participante(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.ConnectionStringDB)

                ' An empty description from the lookup means the code was not found.
                vDescricao = Participante.SelectItem(vCod_Part)

                If vDescricao.Trim.Length = 0 Then
                    dtg.Rows(e.RowIndex).ErrorText = "Código do Participante Não Existente na Base do SPED"
                    e.Cancel = True
                    GoTo Fim
                Else
                    dtg.Rows(dtg.CurrentRow.Index).Cells("Descricao").Value = vDescricao
                    ' The code is stored in the cell before the duplicate check below, so that
                    ' check compares against the new value.
                    dtg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = vCod_Part
                End If
            End If
        End If


        If (dtg.Columns(e.ColumnIndex).Name.ToUpper = "TOT_CREDITO") Then
            ' A total that is empty or evaluates to zero is rejected. Commas become dots because
            ' Val reads only a dot as the decimal mark.
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or (Val(e.FormattedValue.ToString.Replace(",", ".")) = 0) Then
                dtg.Rows(e.RowIndex).ErrorText = "Total de Operações Cartão de Crédito"
                e.Cancel = True
                GoTo Fim
            End If

            ' Stores the amount with two decimals. For example, "150,5" becomes 150.5 and is
            ' written as 150.50 in the current culture's separator.
            dtg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "###########0.00")
        End If

        If (dtg.Columns(e.ColumnIndex).Name.ToUpper = "TOT_DEBITO") Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or (Val(e.FormattedValue.ToString.Replace(",", ".")) = 0) Then
                dtg.Rows(e.RowIndex).ErrorText = "Total de Operações Cartão de Débito"
                e.Cancel = True
                GoTo Fim
            End If

            ' Same rules and formatting as the credit total.
            dtg.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "###########0.00")
        End If


        ' Verifica se existe algum problema no conteúdo inserido
        If (dtg.Columns(e.ColumnIndex).Name.ToUpper = "DATA") Or (dtg.Columns(e.ColumnIndex).Name.ToUpper = "COD_PART") Then
            ' Another row with the same Ano, Mes and COD_PART is treated as a duplicate entry.
            For rowNumber = 0 To dtg.Rows.Count - 1
                ' The row being edited is skipped, so it is never compared with itself.
                If (rowNumber) <> e.RowIndex Then
                    ' The check runs only when the grid has the Ano and Mes columns.
                    If dtg.Columns.Contains("Ano") And dtg.Columns.Contains("Mes") Then
                        If ((dtg.Rows(rowNumber).Cells("Ano").Value.ToString.Trim = dtg.Rows(e.RowIndex).Cells("Ano").Value.ToString.Trim) And (dtg.Rows(rowNumber).Cells("Mes").Value.ToString.Trim = dtg.Rows(e.RowIndex).Cells("Mes").Value.ToString.Trim) And (dtg.Rows(rowNumber).Cells("COD_PART").Value.ToString.Trim = dtg.Rows(e.RowIndex).Cells("COD_PART").Value.ToString.Trim)) Then
                            dtg.Rows(e.RowIndex).ErrorText = "Essa Data já foi inserida!"
                            e.Cancel = True
                            GoTo Fim
                        End If
                    End If
                End If
            Next
        End If

Fim:
        ' After a cancel, the message is shown in a box and ErrorText is cleared, so the row keeps
        ' no error icon.
        If dtg.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(dtg.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                dtg.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            ' Reloads the editor from the cell, so values rewritten above, such as the formatted
            ' total, show while editing.
            dtg.RefreshEdit()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the cell clears any error left on the row.
    ''' </summary>
    Private Sub dtg_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtg.CellEndEdit
        dtg.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim RFD As MideFen.R1600WS
        Dim row As Integer

        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' yyyyMM strings sort in date order, so a text comparison works. "202112" passes and
        ' "202201" is blocked.
        If Format(CDate(txtDataDe.Text), "yyyyMM") >= "202201" Then
            MsgBox("Registro Válido até 31/12/2021 conforme Guía Prático EFD ICMS/IPI (Versão 3.0.8)!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' A value still in the editor has not been validated or committed to the grid, so saving
        ' would miss it.
        If (dtg.IsCurrentCellInEditMode) Then
            MsgBox("Ainda esta em Modo de Edição a Informaçao: " & dtg.CurrentCell.Value, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        For row = 0 To dtg.Rows.Count - 1
            ' "<digite>" is the placeholder that btnNovo puts in new rows, so this catches rows
            ' whose participant was never typed.
            If dtg.Rows(row).Cells("COD_PART").Value.ToString.Trim = "<digite>" Then
                MsgBox("Informe o Participante da Linha " & (row + 1) & "!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Next

        If MsgBox("Deseja Salvar os Dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        ' A fresh object with no period or participant assigned is used for the first delete call.
        RFD = New MideFen.R1600WS(CaixaEntrada, My.Settings.ConnectionStringDB)

        If Not RFD.ExcluirRegistroR1600 Then
            MsgBox("Exclusão dos Registros da Tabel R1600 Não Efetuada! Processamento Interrompido", MsgBoxStyle.Information, "MENSAGEM")
        Else

            For row = 0 To dtg.Rows.Count - 1

                RFD.COD_PART = dtg.Rows(row).Cells("COD_PART").Value.ToString.Trim
                RFD.TOT_CREDITO = dtg.Rows(row).Cells("TOT_CREDITO").Value.ToString.Trim
                RFD.TOT_DEBITO = dtg.Rows(row).Cells("TOT_DEBITO").Value.ToString.Trim
                RFD.Ano = dtg.Rows(row).Cells("Ano").Value.ToString.Trim
                RFD.Mes = dtg.Rows(row).Cells("Mes").Value.ToString.Trim

                ' Each row's own Ano, Mes and COD_PART key is deleted just before the insert, so
                ' saving twice does not duplicate a row.
                If RFD.ExcluirRegistroR1600 Then
                    RFD.IncluirRegistroR1600()
                Else
                    MsgBox("Inclusão Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
                End If
            Next

            ' Register 1600 is rebuilt from the rows just saved, and then the grid is reloaded
            ' from the database.
            btnR1600_Click(sender, e)

            btnRefresh_Click(sender, e)

        End If
    End Sub


    ''' <summary>
    ''' Appends a blank row for the selected period. It works whether the grid is bound to a DataSet
    ''' or holds unbound rows.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        Dim row() As String
        Dim rowNumber As Integer
        Dim dataRow As System.Data.DataSet


        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If Format(CDate(txtDataDe.Text), "yyyyMM") >= "202201" Then
            MsgBox("Registro Válido até 31/12/2021 conforme Guía Prático EFD ICMS/IPI (Versão 3.0.8)!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        If dtg.Columns.Count = 0 Then
            ' An empty grid gets the fixed columns first, so the six values below have columns to
            ' land in.
            CriarColunas()
        End If

        ' The six values follow the column order from CriarColunas: Ano, Mes, COD_PART, DESCRICAO,
        ' TOT_CREDITO, TOT_DEBITO.
        ReDim row(5)
        row(0) = txtDataDe.Value.Year
        row(1) = txtDataDe.Value.Month
        row(2) = "<digite>"
        row(3) = ""
        row(4) = "0,00"
        row(5) = "0,00"


        If Not (dtg.DataSource Is Nothing) Then
            ' When bound, the row is added to the first table of the DataSet behind the grid,
            ' because a bound grid does not accept Rows.Add.
            dataRow = dtg.DataSource
            dataRow.Tables(0).Rows.Add(row)
        Else
            dtg.Rows.Add(row)
        End If

        FormataDataGrid()

        ' Unlocks every cell of the new last row so it can be typed into.
        For rowNumber = 0 To dtg.Columns.Count - 1
            dtg.Rows(dtg.Rows.Count - 1).Cells(rowNumber).ReadOnly = False
        Next

    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim mensagem As String
        Dim RFD As MideFen.R1600WS

        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        If Format(CDate(txtDataDe.Text), "yyyyMM") >= "202201" Then
            MsgBox("Registro Válido até 31/12/2021 conforme Guía Prático EFD ICMS/IPI (Versão 3.0.8)!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        If dtg.SelectedRows.Count = 0 Then
            MsgBox("Selecione Pelo Menos uma Linha Para Exclusão", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        mensagem = ""

        If MsgBox("Deseja Excluir a Linha Selecionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        RFD = New MideFen.R1600WS(CaixaEntrada, My.Settings.ConnectionStringDB)

        ' The delete key is Ano, Mes and COD_PART, taken only from the first selected row.
        RFD.Ano = dtg.SelectedRows(0).Cells("Ano").Value.ToString.Trim
        RFD.Mes = dtg.SelectedRows(0).Cells("Mes").Value.ToString.Trim
        RFD.COD_PART = dtg.SelectedRows(0).Cells("COD_PART").Value.ToString.Trim

        If Not RFD.ExcluirRegistroR1600 Then
            mensagem = "Exclusão do Registros da Tabela R1600 Não Efetuada! Processamento Interrompido"
        Else
            mensagem = "Registro excluído com sucesso!"
        End If

        MsgBox(mensagem, MsgBoxStyle.Information, "MENSAGEM")

        ' Reloads the grid so the deleted row disappears. Register 1600 is not recomputed here.
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Resets the grid to six unbound columns. Each DataPropertyName equals the column name, so a
    ''' DataSet bound later maps onto the same columns.
    ''' </summary>
    Private Sub CriarColunas()
        dtg.DataSource = Nothing
        dtg.Rows.Clear()
        dtg.Columns.Clear()

        dtg.Columns.Add("Ano", "Ano")
        dtg.Columns("Ano").DataPropertyName = "Ano"

        dtg.Columns.Add("Mes", "Mes")
        dtg.Columns("Mes").DataPropertyName = "Mes"

        dtg.Columns.Add("COD_PART", "Participante")
        dtg.Columns("COD_PART").DataPropertyName = "COD_PART"

        dtg.Columns.Add("DESCRICAO", "Nome do Participante")
        dtg.Columns("DESCRICAO").DataPropertyName = "DESCRICAO"

        dtg.Columns.Add("TOT_CREDITO", "Total de Operações Cartão de Crédito")
        dtg.Columns("TOT_CREDITO").DataPropertyName = "TOT_CREDITO"

        dtg.Columns.Add("TOT_DEBITO", "Total de Operações Cartão de Débito")
        dtg.Columns("TOT_DEBITO").DataPropertyName = "TOT_DEBITO"
    End Sub

    ''' <summary>
    ''' Applies headers, alignment and widths to the fixed columns and sets grid-wide behaviour.
    ''' Every caller runs it after the columns may have been rebuilt.
    ''' </summary>
    Private Sub FormataDataGrid()

        If dtg.Columns.Count = 0 Then
            CriarColunas()
        End If

        dtg.Columns("Ano").HeaderText = "Ano"
        dtg.Columns("Ano").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("Ano").DefaultCellStyle.Format = ""
        dtg.Columns("Ano").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dtg.Columns("Ano").ReadOnly = False


        dtg.Columns("Mes").HeaderText = "Mes"
        dtg.Columns("Mes").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("Mes").DefaultCellStyle.Format = ""
        dtg.Columns("Mes").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dtg.Columns("Mes").ReadOnly = False

        dtg.Columns("COD_PART").HeaderText = "Participante"
        dtg.Columns("COD_PART").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("COD_PART").DefaultCellStyle.Format = ""
        dtg.Columns("COD_PART").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dtg.Columns("COD_PART").ReadOnly = False

        dtg.Columns("DESCRICAO").HeaderText = "Nome do Participante"
        dtg.Columns("DESCRICAO").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("DESCRICAO").DefaultCellStyle.Format = ""
        dtg.Columns("DESCRICAO").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dtg.Columns("DESCRICAO").ReadOnly = False

        dtg.Columns("TOT_CREDITO").HeaderText = "Total de Operações Cartão de Crédito"
        dtg.Columns("TOT_CREDITO").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("TOT_CREDITO").DefaultCellStyle.Format = ""
        dtg.Columns("TOT_CREDITO").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("TOT_CREDITO").ReadOnly = False

        dtg.Columns("TOT_DEBITO").HeaderText = "Total de Operações Cartão de Débito"
        dtg.Columns("TOT_DEBITO").HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("TOT_DEBITO").DefaultCellStyle.Format = ""
        dtg.Columns("TOT_DEBITO").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dtg.Columns("TOT_DEBITO").ReadOnly = False

        dtg.Columns("COD_PART").Width = 100
        dtg.Columns("DESCRICAO").Width = 600
        dtg.Columns("TOT_CREDITO").Width = 75
        dtg.Columns("TOT_DEBITO").Width = 75

        ' Empty cells display "<digite>", the same placeholder that the save routine looks for.
        dtg.DefaultCellStyle.NullValue = "<digite>"
        dtg.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]

        ' Turning off the grid's own add and delete row controls means rows can be added or
        ' removed only through btnNovo and btnExcluir.
        dtg.AllowUserToAddRows = False
        dtg.AllowUserToDeleteRows = False
        dtg.AllowUserToResizeColumns = True
        dtg.AllowUserToResizeRows = False

        Dim style1 As New DataGridViewCellStyle
        style1.BackColor = Color.FromArgb(216, 228, 248)
        dtg.AlternatingRowsDefaultCellStyle = style1


        dtg.MultiSelect = True
        dtg.ReadOnly = False


        dtg.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dtg.RowHeadersVisible = True


        btnNovo.Enabled = True
        btnExcluir.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancelling swallows the grid's formatting and parsing errors, so the default error dialog is
    ''' not shown.
    ''' </summary>
    Private Sub dtg_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtg.DataError
        Try
            e.Cancel = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks on the header row are ignored, and other cell clicks trigger no further action.
    ''' </summary>
    Private Sub dtg_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtg.CellClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Every change of period reloads the grid, including the changes made by code in Load and
    ''' Activated.
    ''' </summary>
    Private Sub txtDataDe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataDe.ValueChanged
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds register 1600 for the picked period from the totals stored on this form. Unlike the
    ''' other write buttons, it does not check for the historical database.
    ''' </summary>
    Private Sub btnR1600_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR1600.Click
        Dim R1600WS As MideFen.R1600WS
        Dim R1600 As MideFen.R1600
        Dim ds As System.Data.DataSet
        Dim i As Integer


        If Format(CDate(txtDataDe.Text), "yyyyMM") >= "202201" Then
            MsgBox("Registro Válido até 31/12/2021 conforme Guía Prático EFD ICMS/IPI (Versão 3.0.8)!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If


        R1600WS = New MideFen.R1600WS(CaixaEntrada, My.Settings.ConnectionStringDB)
        ' Unlike the other objects, which use the default connection string, this one takes the
        ' three connection strings the form holds.
        R1600 = New MideFen.R1600(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySettingsConnectionStringSPED, CaixaEntrada)

        ds = New System.Data.DataSet

        Try

            R1600WS.Ano = txtDataDe.Value.Year
            R1600WS.Mes = txtDataDe.Value.Month

            ' Fills ds with the totals for the period. The loop below reads them from the first
            ' table, which it expects to be named "Tabela".
            R1600WS.TotalizaR1600WS(ds)

            ' Year and month come from the period chosen in the picker, so register 1600 is
            ' cleared for the period even when there are no totalized rows. A failed totalization
            ' leaves no table, and then nothing is cleared.
            R1600.ANO = txtDataDe.Value.Year
            R1600.MES = txtDataDe.Value.Month
            If ds.Tables.Count = 0 Then Exit Sub

            R1600.ExcluirRegistroR1600()

            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Participants whose credit and debit totals are both zero get no register 1600
                ' row.
                If (ds.Tables(0).Rows(i).Item("Tot_Credito") > 0) Or (ds.Tables(0).Rows(i).Item("tot_debito") > 0) Then
                    R1600.COD_PART = ds.Tables("Tabela").Rows(i).Item("COD_PART")
                    R1600.TOT_CREDITO = ds.Tables("Tabela").Rows(i).Item("Tot_Credito")
                    R1600.TOT_DEBITO = ds.Tables("Tabela").Rows(i).Item("tot_debito")
                    R1600.IncluirRegistroR1600()
                End If
            Next

            MsgBox("Processo Concluído com Sucesso!", MsgBoxStyle.Information, "CONCLUIDO")

        Catch ex As Exception
            ' Any exception in totalling, deleting or inserting is shown as a message. Rows
            ' written before the failure are not undone here.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ERRO")
        End Try

    End Sub


End Class
