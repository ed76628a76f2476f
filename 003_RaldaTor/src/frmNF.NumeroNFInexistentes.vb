' Implements part of the NF-e form: a report of gaps in the NF-e number sequence for a chosen
' series, the status and movement-type combo handlers that decide which buttons, menus and groups
' are usable, and an Excel export of the grid. The gap report takes the series from the user and
' stores it in the form field SerieEspecifico before calling btnRefresh_Click. It then reads
' DataGridView1 and queries TORROREXNotaInutilizada with the Identificacao value and the
' txtDe/txtAte dates. The two combo handlers both clear the grid columns and call LimpaTela before
' changing the controls. cmbTipoMovimento also rebuilds the status and validation-filter lists,
' and selecting its first status entry can in turn run the cmbStatus handler.
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms.Control
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Xml.XPath
Imports MideFen.TORROREXMonitorFuncoes
Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the gap report in stages: ask for a series, refresh the grid, and collect the numbers
    ''' voided in the period as a comma list. It then walks every number from the first to the last
    ''' grid row and keeps those that are neither in the grid nor in that list. Next it looks up
    ''' which of those were voided on other dates, and lists everything voided in the period. All of
    ''' this is joined into one frmMsg dialog.
    ''' </summary>
    Private Sub btnNumeroNFInexistentes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNumeroNFInexistentes.Click
        Dim NumeroInicial As Integer
        Dim NumeroFinal As Integer
        Dim sQuery As String

        SerieEspecifico = InputBox("Entre Com a Série para Pesquisa", "Filtrar Seríe")
        ' InputBox returns an empty string on Cancel, so Cancel and blank or whitespace-only input
        ' both end here before any query runs.
        If SerieEspecifico.Trim.Length = 0 Then
            SerieEspecifico = ""
            MsgBox("Serie Inválida Ou Não Informada", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The grid filled by this refresh is the only source of issued numbers for the scan below,
        ' so the series must already be set when it runs.
        Call btnRefresh_Click(sender, e)
        Dim Numeros As String = ""
        Dim msgNaoEncontrado As String = ""

        ' With no rows, no gaps are computed and NumeroInicial/NumeroFinal stay 0. Execution still
        ' continues to the in-period voided query and the final dialog.
        If DataGridView1.Rows.Count = 0 Then
            Me.Cursor = Cursors.Default
            Me.Refresh()
            Application.DoEvents()
            MsgBox("Não Há Registros para a Série Informada: " & Me.SerieEspecifico, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        Else
            Dim ConexaoDBNum As New OleDbConnection
            Dim ComandoNum As New OleDbCommand
            sQuery = ""
            ConexaoDBNum.ConnectionString = My.Settings.ConnectionStringDB
            ComandoNum.Connection = ConexaoDBNum
            Try
                If ConexaoDBNum.State = ConnectionState.Closed Then ConexaoDBNum.Open()

                ' A single T-SQL batch concatenates every matching Numero into one variable and
                ' returns it as one row. For example, voided numbers 5 and 15 give "5,15," with a
                ' trailing comma. Each literal goes through Funcoes.aspas before being appended.
                ' The dates are formatted as yyyy/MM/dd.
                sQuery = " declare	@Numeros varchar(max) = ''"
                sQuery += " select	@Numeros = @Numeros + rtrim(CONVERT(varchar(9),Numero)) + ','"
                sQuery += " from TORROREXNotaInutilizada"
                sQuery += " where	CaixaEntrada = " & Funcoes.aspas(Identificacao)
                sQuery += " and ModeloDocumento = '55'"
                sQuery += " and Serie = " & Funcoes.aspas(Me.SerieEspecifico)
                sQuery += " and DataInutilizacao >= " & Funcoes.aspas(Format(Me.txtDe.Value, "yyyy/MM/dd"))
                sQuery += " and DataInutilizacao <= " & Funcoes.aspas(Format(Me.txtAte.Value, "yyyy/MM/dd"))
                sQuery += " select NumerosInexistente = @Numeros"
                ComandoNum.CommandText = sQuery
                Dim LeitorNum As OleDbDataReader
                LeitorNum = ComandoNum.ExecuteReader

                ' When nothing matches, @Numeros keeps its initial '' value, so Numeros ends up
                ' empty and no number is skipped by the check below.
                If LeitorNum.Read Then
                    Numeros = LeitorNum("NumerosInexistente").ToString.Trim
                End If
                LeitorNum.Close()

            Catch ex As OleDbException
                MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            Finally
                If ConexaoDBNum.State = ConnectionState.Open Then ConexaoDBNum.Close()
            End Try

            ' The scanned range is bounded by the first and last grid rows, so it depends on the
            ' row order the refresh produced. Val turns a non-numeric cell into 0.
            NumeroInicial = Val(DataGridView1.Rows(0).Cells("NumeroNFE").Value)
            ' Starting at 2 is widened to 1 so that number 1 is also checked. For example, grid
            ' numbers 2..6 are scanned as 1..6, and 1 is reported if it is absent.
            If NumeroInicial = 2 Then NumeroInicial = 1

            NumeroFinal = Val(DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("NumeroNFE").Value)
            For iNum As Integer = NumeroInicial To NumeroFinal
                ' Prefixing a comma makes every entry bounded by commas on both sides, so matches
                ' are exact. With Numeros "5,15," the text becomes ",5,15,"; iNum 5 finds ",5,"
                ' while iNum 1 or 51 finds nothing. Numbers voided in the period are therefore
                ' never reported as missing.
                If ("," & Numeros).IndexOf("," & iNum.ToString.Trim & ",") >= 0 Then Continue For
                Dim bachou As Boolean = False
                ' A linear search over all rows for each candidate, so the cost grows with range
                ' size times row count.
                For J As Integer = 0 To DataGridView1.Rows.Count - 1
                    If Val(DataGridView1.Rows(J).Cells("NumeroNFE").Value) = iNum Then
                        bachou = True
                        Exit For
                    End If
                Next

                If bachou = False Then
                    ' Missing numbers accumulate as "4, 7, ". The form is comma-separated because
                    ' the text is later placed inside a SQL IN list.
                    msgNaoEncontrado = msgNaoEncontrado & Format(iNum, "########0") & ", "
                End If

            Next
        End If

        Dim ConexaoNaoEncontrado As New OleDbConnection
        Dim ComandoNaoEncontrado As New OleDbCommand
        Dim msgEncontradoOutroPeriodo As String = ""

        If msgNaoEncontrado.Trim.Length > 0 Then
            ' Trim removes the final space and Mid then drops the last comma, so "4, 7, " becomes
            ' "4, 7", ready for the IN clause below.
            msgNaoEncontrado = Mid(msgNaoEncontrado.Trim, 1, msgNaoEncontrado.Trim.Length - 1)
            ConexaoNaoEncontrado.ConnectionString = My.Settings.ConnectionStringDB
            Try
                ComandoNaoEncontrado.Connection = ConexaoNaoEncontrado
                If ConexaoNaoEncontrado.State = ConnectionState.Closed Then ConexaoNaoEncontrado.Open()

                ' No date filter here: numbers voided inside the period were already excluded from
                ' the list, so any row returned was voided on a date outside txtDe..txtAte.
                sQuery = " SELECT Serie,	Numero,	ModeloDocumento,	DataInutilizacao,	ProtocoloSefaz"
                sQuery += " FROM TORROREXNotaInutilizada"
                sQuery += " WHERE	CaixaEntrada = " & Funcoes.aspas(Me.Identificacao)
                sQuery += " AND ModeloDocumento = '55'"
                sQuery += " AND Serie = " & Funcoes.aspas(Me.SerieEspecifico)
                sQuery += " AND Numero IN (" & msgNaoEncontrado & ")"
                ComandoNaoEncontrado.CommandText = sQuery
                Dim LeitorNaoEncontrado As OleDbDataReader
                LeitorNaoEncontrado = ComandoNaoEncontrado.ExecuteReader

                ' Each voided record becomes one text line with number, series, model, date and
                ' protocol.
                While LeitorNaoEncontrado.Read
                    msgEncontradoOutroPeriodo = msgEncontradoOutroPeriodo & "Número : " & LeitorNaoEncontrado("Numero").ToString.Trim & " "
                    msgEncontradoOutroPeriodo = msgEncontradoOutroPeriodo & "Série : " & LeitorNaoEncontrado("Serie").ToString.Trim & " "
                    msgEncontradoOutroPeriodo = msgEncontradoOutroPeriodo & "Modelo : " & LeitorNaoEncontrado("ModeloDocumento").ToString.Trim & " "
                    msgEncontradoOutroPeriodo = msgEncontradoOutroPeriodo & "Data Inutilização : " & LeitorNaoEncontrado("DataInutilizacao").ToString.Trim & " "
                    msgEncontradoOutroPeriodo = msgEncontradoOutroPeriodo & "Protocolo : " & LeitorNaoEncontrado("ProtocoloSefaz").ToString.Trim & vbNewLine
                End While
                LeitorNaoEncontrado.Close()

            Catch ex As OleDbException
                MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
                Exit Sub
            Finally
                If ConexaoNaoEncontrado.State = ConnectionState.Open Then ConexaoNaoEncontrado.Close()
            End Try
        End If

        Dim ConexaoInutilizados As New OleDbConnection
        Dim ComandoInutilizados As New OleDbCommand
        Dim msgInutilizados As String = ""
        ConexaoInutilizados.ConnectionString = My.Settings.ConnectionStringDB


        ' Runs whether or not gaps were found or the grid was empty, and lists every number voided
        ' in the chosen period for this series.
        Try
            ComandoInutilizados.Connection = ConexaoInutilizados
            If ConexaoInutilizados.State = ConnectionState.Closed Then ConexaoInutilizados.Open()

            sQuery = " SELECT Serie,	Numero,	ModeloDocumento,	DataInutilizacao,	ProtocoloSefaz"
            sQuery += " FROM TORROREXNotaInutilizada"
            sQuery += " WHERE	CaixaEntrada = " & Funcoes.aspas(Me.Identificacao)
            sQuery += " AND ModeloDocumento = '55'"
            sQuery += " AND Serie = " & Funcoes.aspas(Me.SerieEspecifico)
            sQuery += " AND DataInutilizacao >= " & Funcoes.aspas(Format(Me.txtDe.Value, "yyyy/MM/dd"))
            sQuery += " AND DataInutilizacao <= " & Funcoes.aspas(Format(Me.txtAte.Value, "yyyy/MM/dd"))
            ComandoInutilizados.CommandText = sQuery
            Dim LeitorInutilizados As OleDbDataReader
            LeitorInutilizados = ComandoInutilizados.ExecuteReader

            While LeitorInutilizados.Read
                msgInutilizados = msgInutilizados & "Número : " & LeitorInutilizados("Numero").ToString.Trim & " "
                msgInutilizados = msgInutilizados & "Série : " & LeitorInutilizados("Serie").ToString.Trim & " "
                msgInutilizados = msgInutilizados & "Modelo : " & LeitorInutilizados("ModeloDocumento").ToString.Trim & " "
                msgInutilizados = msgInutilizados & "Data Inutilização : " & LeitorInutilizados("DataInutilizacao").ToString.Trim & " "
                msgInutilizados = msgInutilizados & "Protocolo : " & LeitorInutilizados("ProtocoloSefaz").ToString.Trim & vbNewLine
            End While
            LeitorInutilizados.Close()

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If ConexaoInutilizados.State = ConnectionState.Open Then ConexaoInutilizados.Close()
        End Try

        ' Clears the series only after all three queries have used it; the early error exits leave
        ' it as it was.
        Me.SerieEspecifico = ""
        Me.Cursor = Cursors.Default
        Me.Refresh()
        Application.DoEvents()

        ' The base text reports either no gaps or the missing list between the two bounds. The
        ' voided-in-period and voided-elsewhere sections are appended after it, each preceded by
        ' two line breaks. msgNaoEncontrado is reused here only as a scratch buffer.
        Dim frmM As New MideFen.frmMsg
        If msgNaoEncontrado.Trim.Length = 0 Then
            frmM.Texto = "Entre os Números [" & NumeroInicial & "] e o Último número [" & NumeroFinal & "] Nenhum Número Sequencialmente Ausente!"
            frmM.TituloTela = "Relatório de Quebra de Sequência de NF-e Emitidas"
        Else
            msgNaoEncontrado = "Entre os Números [" & NumeroInicial & "] e o Último número [" & NumeroFinal & "] Estão Ausentes: " & vbNewLine & vbNewLine & msgNaoEncontrado
            frmM.Texto = msgNaoEncontrado
            frmM.TituloTela = "Relatório de Quebra de Sequência de NF-e Emitidas"

        End If

        If msgInutilizados.Trim.Length > 0 Then
            msgNaoEncontrado = vbNewLine & vbNewLine
            msgNaoEncontrado += "Documentos Inutilizados no Periodo." & vbNewLine
            msgNaoEncontrado += msgInutilizados
            frmM.Texto = frmM.Texto & msgNaoEncontrado
        End If

        If msgEncontradoOutroPeriodo.Trim.Length > 0 Then
            msgNaoEncontrado = vbNewLine & vbNewLine
            msgNaoEncontrado += "Documentos Ausentes em Outros Periodos." & vbNewLine
            msgNaoEncontrado += msgEncontradoOutroPeriodo
            frmM.Texto = frmM.Texto & msgNaoEncontrado
        End If

        frmM.ShowDialog()


    End Sub

    ''' <summary>
    ''' Switching tabs re-applies the emitter and referenced-document group visibility from the
    ''' current option button and movement type.
    ''' </summary>
    Private Sub tabDadosNF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDadosNF.SelectedIndexChanged
        Call EscondeMostraTabEmissorNF()
        Call EscondeMostraTabDocReferenciado()
    End Sub

    ''' <summary>
    ''' The first letter of the selected status drives the status-X button and the event-search
    ''' controls. The event-search controls are shown again only when NFP is False, then hidden for
    ''' W and C. The exact "I-Números Inutilizados" text then disables the actions that do not apply
    ''' to voided numbers. This second check runs after the letter checks, so it overrides the
    ''' Enabled values they set.
    ''' </summary>
    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        DataGridView1.Columns.Clear()
        Call LimpaTela(sender, e)
        If NFP = False Then
            sepBuscarEventosSefazGDFELight.Visible = True
            btnBuscarEventosSefazGDFELight.Visible = True

            sepBuscarEventosSefaz.Visible = True
            btnBuscarEventosSefaz.Visible = True
        End If


        ' For X the button sends notes back to their original status; every other status except W
        ' and C makes it send the selected notes to X.
        If Mid(cmbStatus.Text, 1, 1) = "X" Then
            btnStatusX.Enabled = True
            btnStatusX.Text = "Enviar Notas do Status 'X' para o Status Original"
        ElseIf Mid(cmbStatus.Text, 1, 1) = "W" Or Mid(cmbStatus.Text, 1, 1) = "C" Then
            btnStatusX.Enabled = False
            sepBuscarEventosSefazGDFELight.Visible = False
            btnBuscarEventosSefazGDFELight.Visible = False
            sepBuscarEventosSefaz.Visible = False
            btnBuscarEventosSefaz.Visible = False
        Else
            btnStatusX.Enabled = True
            btnStatusX.Text = "Enviar Notas Selecionadas Para o Status 'X'"

            If cmbTipoMovimento.Text = "<todos>" Then
                btnNumeroNFInexistentes.Enabled = True
                btnNumeroNFInexistentes2.Enabled = True
            ElseIf cmbTipoMovimento.Text = "Saída" Then
                btnNumeroNFInexistentes2.Enabled = True
                mnuNumerosInutilizados.Enabled = True
                mnuNumerosInutilizados2.Enabled = True
                btnStatusX.Enabled = False
            End If
        End If


        ' Matches the exact item text added by the movement-type handler, which exists only for
        ' outbound movement.
        If cmbStatus.Text = "I-Números Inutilizados" Then
            btnRelatorioGrid.Enabled = False
            btnValidarAutenticar.Enabled = False
            btnCalcularGNRE.Enabled = False
            btnStatusX.Enabled = False
            btnBuscarEventosSefazGDFELight.Enabled = False
            btnBuscarEventosSefaz.Enabled = False
            btnDANFE2.Enabled = False
            btnMarcarReimportarSPED.Enabled = False
            btnVisualizarXMLNFE.Enabled = False
            btnVisualizarXMLCadEmit.Enabled = False
        Else
            btnRelatorioGrid.Enabled = True
            btnValidarAutenticar.Enabled = True
            btnCalcularGNRE.Enabled = True
            btnBuscarEventosSefazGDFELight.Enabled = True
            btnBuscarEventosSefaz.Enabled = True
            btnDANFE2.Enabled = True
            btnMarcarReimportarSPED.Enabled = True
            btnVisualizarXMLNFE.Enabled = True
            btnVisualizarXMLCadEmit.Enabled = True
        End If

        Call AjustaBotoesManifestacao()

    End Sub

    Private Sub cmbTipoMovimento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoMovimento.SelectedIndexChanged

        DataGridView1.Columns.Clear()
        Call LimpaTela(sender, e)
        Call EscondeMostraTabEmissorNF()
        Call EscondeMostraTabDocReferenciado()

        btnNumeroNFInexistentes.Enabled = False
        btnNumeroNFInexistentes2.Enabled = False
        mnuNumerosInutilizados.Enabled = False
        mnuNumerosInutilizados2.Enabled = False

        If NFP = False And cmbStatus.Items.Count > 0 Then
' Removing an item shifts the later indices, so the loop restarts from 0 after each removal until
' no item starts with "I". Every item text must be non-empty for Substring to succeed.
ZeraInutil:
            For i As Integer = 0 To cmbStatus.Items.Count - 1
                If cmbStatus.Items.Item(i).ToString.Substring(0, 1) = "I" Then
                    cmbStatus.Items.RemoveAt(i)
                    GoTo ZeraInutil
                End If
            Next

            ' A movement text starting with "<" is the all-movements entry; the XML viewer and
            ' DANFE buttons are turned off for it.
            If cmbTipoMovimento.Text.Substring(0, 1) = "<" Then
                btnVisualizarXMLNFE.Enabled = False
                btnDANFE2.Enabled = False
                If cmbStatus.Text = "<todos os status>" Then
                    btnNumeroNFInexistentes.Enabled = True
                    btnNumeroNFInexistentes2.Enabled = True
                    mnuNumerosInutilizados.Enabled = True
                    mnuNumerosInutilizados2.Enabled = True
                End If

            Else
                ' Only outbound ("S") movement gets the voided-numbers status, which is appended
                ' at the end of the list.
                If cmbTipoMovimento.Text.Substring(0, 1) = "S" Then
                    If cmbStatus.Text = "<todos os status>" Then
                        btnNumeroNFInexistentes2.Enabled = True
                        mnuNumerosInutilizados.Enabled = True
                        mnuNumerosInutilizados2.Enabled = True
                    End If
                    cmbStatus.Items.Add("I-Números Inutilizados")
                End If
                ' Changing SelectedIndex raises cmbStatus_SelectedIndexChanged when the index
                ' actually changes, so the button states above may be recomputed there.
                cmbStatus.SelectedIndex = 0
                cmbStatus.Enabled = True
                btnVisualizarXMLNFE.Enabled = True
                btnDANFE2.Enabled = True
            End If

        End If

        ' The "Não Filtrar" item is always added first, so the SelectedIndex = 0 at the end is
        ' valid for every branch.
        cmbFiltroValidacoes.Items.Clear()

        cmbFiltroValidacoes.Items.Add("Não Filtrar (mostrar todos)")

        ' Val of the setting equal to 0 enables the movement-specific filter lists. Any other
        ' value leaves only the no-filter entry. Movement types other than Entrada and Saída also
        ' get only that entry.
        If Val(My.Settings.GDFELight) = 0 Then

            If cmbTipoMovimento.Text = "Entrada" Then

                cmbFiltroValidacoes.Items.Add("Filtrar Ainda Não Validados")

                cmbFiltroValidacoes.Items.Add("Filtrar os Invalidados")
                cmbFiltroValidacoes.Items.Add("Filtrar os Validados")

                cmbFiltroValidacoes.Items.Add("Filtrar com Combustiveis p/ LMC")

                cmbFiltroValidacoes.Items.Add("Filtrar Sem Nenhuma Manifest.")
                cmbFiltroValidacoes.Items.Add("Filtrar Sem Manifestação Definitiva")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Confirmação")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Ciência")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Desconhecimento")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Não Realizada")
                cmbFiltroValidacoes.Items.Add("Filtrar Sem Manifest. Estaduais")
                cmbFiltroValidacoes.Items.Add("Filtrar Sem Manifest. Interestaduais")
                cmbFiltroValidacoes.Items.Add("Filtrar Sem Manifest. Validados")

                cmbFiltroValidacoes.Items.Add("Filtrar Não Valid. Sem Manifest. Estaduais")
                cmbFiltroValidacoes.Items.Add("Filtrar Não Valid. Sem Manifest. Interestaduais")
                cmbFiltroValidacoes.Items.Add("Filtrar Não Valid. Sem Manifest. Definitiva Estaduais")
                cmbFiltroValidacoes.Items.Add("Filtrar Não Valid. Sem Manifest. Definitiva Interestaduais")

                cmbFiltroValidacoes.Items.Add("Filtrar Emitentes Situação Cadastral Não Habilitado")
                cmbFiltroValidacoes.Items.Add("Filtrar Notas Emissão Própria")
                cmbFiltroValidacoes.Items.Add("Filtrar Notas Incompletas para SPED")
            ElseIf cmbTipoMovimento.Text = "Saída" Then
                cmbFiltroValidacoes.Items.Add("Filtrar Sem Nenhuma Manifest.")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Confirmação")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Ciência")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Desconhecimento")
                cmbFiltroValidacoes.Items.Add("Filtrar Manifest. Não Realizada")

                cmbFiltroValidacoes.Items.Add("Filtrar Notas Incompletas para SPED")
            End If
        End If

        cmbFiltroValidacoes.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' The emitter group is shown when optE is checked or the movement is Entrada, and hidden
    ''' otherwise.
    ''' </summary>
    Private Sub EscondeMostraTabEmissorNF()

        If optE.Checked = True Or cmbTipoMovimento.Text = "Entrada" Then
            grpEmissor.Visible = True
        Else
            grpEmissor.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Unlike the emitter group, the referenced-document group depends only on optE.
    ''' </summary>
    Private Sub EscondeMostraTabDocReferenciado()
        If optE.Checked = True Then
            grpDocReferenciado.Visible = True
        Else
            grpDocReferenciado.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, the wait cursor is set and DoEvents lets it paint before the export runs
    ''' on the UI thread. The default cursor is restored once ExportToExcel returns.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine & "Exportar?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Return
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Funcoes.ExportToExcel(DataGridView1, "", False, False)
        Me.Cursor = Cursors.Default
    End Sub

End Class
