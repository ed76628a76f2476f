Imports System.Data.OleDb

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the inbox's NF-e of the period (RFDNFE joined with TORROREXNota1) by status, movement
    ''' and validation filter, or its voided numbers (TORROREXNotaInutilizada) under status "I".
    ''' A specific access key searches across every period.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim SQL As String
        ' OleDb binds parameters by position to each "?" in the order they are added, and the "@"
        ' names are ignored, so every AddWithValue below must follow the order of its "?" in the
        ' SQL text.
        Dim Comando As New OleDbCommand
        Dim Conexao As OleDbConnection = Nothing

        ' The grid and the note tabs are cleared before the query, so a failed query leaves an
        ' empty screen rather than the previous result.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        LimpaTela(sender, e)

        Try
            Cursor = Cursors.WaitCursor
            ' The connection is not opened here. Fill opens a closed connection itself and closes
            ' it again when done.
            Conexao = New OleDbConnection(MySettingsConnectionStringDBNotasFiscais)
            Comando.Connection = Conexao

            ' The voided-numbers listing uses only the inbox and the period, and ignores every
            ' other filter. Aliasing Numero as NumeroNFE gives this grid the same NumeroNFE column
            ' as the notes listing.
            If Mid(cmbStatus.Text, 1, 1) = "I" Then
                SQL = "select Serie, NumeroNFE = Numero, DataInutilizacao, ProtocoloSefaz"
                SQL += " from TORROREXNotaInutilizada with (nolock)"
                SQL += " where CaixaEntrada = ? and ModeloDocumento = '55'"
                SQL += " and DataInutilizacao >= ? and DataInutilizacao <= ?"
                Comando.Parameters.AddWithValue("@CaixaEntrada", Identificacao)
                ' .Date sets both bounds to midnight, so the end bound is the start of the "Até"
                ' day.
                Comando.Parameters.AddWithValue("@De", txtDe.Value.Date)
                Comando.Parameters.AddWithValue("@Ate", txtAte.Value.Date)
                SQL += " order by Serie, Numero"
            Else
                SQL = "select e.Serie, e.Numero, e.NumeroNFE,"
                ' Conversion to smalldatetime keeps the value to the minute for display.
                SQL += " DataEmissao = convert(smalldatetime,n.DataEmissao),"
                SQL += " DataEntradaSaida = convert(smalldatetime,n.DataEntradaSaida),"
                SQL += " n.DataEntradaSaidaApuracao, e.CnpjCpf, e.RazaoSocial, e.ValorTotal, e.ChaveAcessoNFE,"
                SQL += " e.CNPJCPFEmitente, e.RazaoSocialEmitente, UF = e.UFEmitente, e.Status,"
                ' A note never consulted shows "N", the same default the validation filters below
                ' use, so what is shown matches what is filtered.
                SQL += " StatusConsultaNFe = isnull(e.StatusConsultaNFe,'N'), e.TipoValidacao, e.DataHoraGravacao,"
                SQL += " n.DataHoraImpSPED, n.TudoCertoParaSPED, n.UsuarioImpSPED"
                ' The four join columns must all match for a note to appear, so an RFDNFE row with
                ' no TORROREXNota1 partner is not listed.
                SQL += " from RFDNFE e with (nolock), TORROREXNota1 n with (nolock)"
                SQL += " where e.CaixaEntrada = n.CaixaEntrada"
                SQL += " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
                SQL += " and e.ChaveAcessoNFE = n.ChaveAcessoNFE"
                SQL += " and e.NumeroNFE = n.NumeroNFE"
                SQL += " and e.CaixaEntrada = ?"
                Comando.Parameters.AddWithValue("@CaixaEntrada", Identificacao)

                ' Entradas are dated by their entry date, falling back to the emission date.
                Dim CampoData As String = "n.DataEmissao"
                If cmbTipoMovimento.Text = "Entrada" Then
                    SQL += " and n.TipoEntrada = 'X'"
                    CampoData = "isnull(n.DataEntradaSaida, e.DataEmissao)"
                ElseIf cmbTipoMovimento.Text = "Saída" Then
                    SQL += " and n.TipoSaida = 'X'"
                End If

                ' A specific key replaces the date range, but the status, series, number and later
                ' filters still apply.
                If ChaveEspecifica.Trim.Length <> 0 Then
                    SQL += " and e.ChaveAcessoNFE = ?"
                    Comando.Parameters.AddWithValue("@Chave", ChaveEspecifica.Trim)
                Else
                    ' CampoData is spliced in as text because a column expression cannot be a
                    ' parameter. Its two "?" take De and Ate in that order.
                    SQL += " and " & CampoData & " >= ? and " & CampoData & " <= ?"
                    Comando.Parameters.AddWithValue("@De", txtDe.Value.Date)
                    Comando.Parameters.AddWithValue("@Ate", txtAte.Value.Date)
                End If

                ' Only the leading letter is compared. For example, "4-Processadas pela SEFAZ"
                ' filters on Status = '4'.
                If cmbStatus.Text <> "<todos os status>" And cmbStatus.Text.Length <> 0 Then
                    SQL += " and e.Status = ?"
                    Comando.Parameters.AddWithValue("@Status", Mid(cmbStatus.Text, 1, 1))
                End If
                If SerieEspecifico.Trim.Length <> 0 Then
                    SQL += " and e.Serie = ?"
                    Comando.Parameters.AddWithValue("@Serie", SerieEspecifico.Trim)
                End If
                If NumeroEspecifico.Trim.Length <> 0 Then
                    SQL += " and e.NumeroNFE = ?"
                    ' Val reads leading digits only: "123abc" gives 123, and text with no digits
                    ' gives 0.
                    Comando.Parameters.AddWithValue("@NumeroNFE", Val(NumeroEspecifico))
                End If
                If FiltroRazaoSocial.Trim.Length <> 0 Then
                    SQL += " and (e.RazaoSocialEmitente like ? or e.RazaoSocial like ?)"
                    ' The same pattern is added twice because each "?" needs its own parameter.
                    ' The leading and trailing % make the match a substring anywhere in either
                    ' name.
                    Comando.Parameters.AddWithValue("@Razao", "%" & FiltroRazaoSocial.Trim & "%")
                    Comando.Parameters.AddWithValue("@Razao2", "%" & FiltroRazaoSocial.Trim & "%")
                End If
                If ProdutoEfetivado.Trim.Length <> 0 Then
                    SQL += " and exists (select 1 from TORROREXNota1Item i with (nolock) where i.CaixaEntrada = n.CaixaEntrada"
                    SQL += " and i.CNPJCPFEmitente = n.CNPJCPFEmitente and i.Serie = n.Serie and i.Numero = n.Numero"
                    SQL += " and (i.CodigoProdutoEfetivado = ? or i.EAN = ?))"
                    ' One product text is matched against both the effective product code and the
                    ' EAN, again as two positional parameters.
                    Comando.Parameters.AddWithValue("@Produto", ProdutoEfetivado.Trim)
                    Comando.Parameters.AddWithValue("@EAN", ProdutoEfetivado.Trim)
                End If

                ' Eventos is the open tail of a subquery. Each Case below closes it with its own
                ' code list and a closing parenthesis. The subquery is tied to the outer note by
                ' key and inbox.
                Dim Eventos As String = " from RFDNFEEVE v with (nolock) where v.ChaveAcessoNfe = e.ChaveAcessoNFE and v.CaixaEntrada = e.CaixaEntrada and v.tpEvento in "
                Select Case cmbFiltroValidacoes.Text
                    Case "Filtrar Ainda Não Validados" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'N'"
                    Case "Filtrar os Invalidados" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'I'"
                    Case "Filtrar os Validados" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'V'"
                    Case "Filtrar Notas Emissão Própria" : SQL += " and e.CNPJCPFEmitente = e.CaixaEntrada"
                    ' A note with no SPED flag counts as incomplete, because null becomes "N".
                    Case "Filtrar Notas Incompletas para SPED" : SQL += " and isnull(n.TudoCertoParaSPED,'N') <> 'S'"
                    Case "Filtrar Sem Nenhuma Manifest." : SQL += " and not exists (select 1" & Eventos & "('210210','210200','210220','210240'))"
                    Case "Filtrar Sem Manifestação Definitiva" : SQL += " and not exists (select 1" & Eventos & "('210200','210220','210240'))"
                    Case "Filtrar Manifest. Confirmação" : SQL += " and exists (select 1" & Eventos & "('210200'))"
                    Case "Filtrar Manifest. Ciência" : SQL += " and exists (select 1" & Eventos & "('210210'))"
                    Case "Filtrar Manifest. Desconhecimento" : SQL += " and exists (select 1" & Eventos & "('210220'))"
                    Case "Filtrar Manifest. Não Realizada" : SQL += " and exists (select 1" & Eventos & "('210240'))"
                    ' The Estaduais and Interestaduais variants produce identical SQL here. Only
                    ' the UF clause after the Select tells them apart.
                    Case "Filtrar Sem Manifest. Estaduais", "Filtrar Sem Manifest. Interestaduais" : SQL += " and not exists (select 1" & Eventos & "('210210','210200','210220','210240'))"
                    Case "Filtrar Sem Manifest. Validados" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'V' and not exists (select 1" & Eventos & "('210210','210200','210220','210240'))"
                    Case "Filtrar Não Valid. Sem Manifest. Estaduais", "Filtrar Não Valid. Sem Manifest. Interestaduais" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'N' and not exists (select 1" & Eventos & "('210210','210200','210220','210240'))"
                    Case "Filtrar Não Valid. Sem Manifest. Definitiva Estaduais", "Filtrar Não Valid. Sem Manifest. Definitiva Interestaduais" : SQL += " and isnull(e.StatusConsultaNFe,'N') = 'N' and not exists (select 1" & Eventos & "('210200','210220','210240'))"
                    Case "Filtrar Emitentes Situação Cadastral Não Habilitado" : SQL += " and e.cSit = '0'"
                    Case "Filtrar com Combustiveis p/ LMC"
                        SQL += " and exists (select 1 from TORROREXNota1Item i with (nolock) where i.CaixaEntrada = n.CaixaEntrada"
                        SQL += " and i.CNPJCPFEmitente = n.CNPJCPFEmitente and i.Serie = n.Serie and i.Numero = n.Numero and isnull(i.cProdANP,'') <> '')"
                End Select
                ' Estaduais are the notes whose emitter is in the inbox's state, as the validation
                ' tells the manifestation limits apart.
                If cmbFiltroValidacoes.Text.EndsWith(" Estaduais") Then
                    ' This "?" comes after every filter parameter above, and no event subquery has
                    ' a "?", so positions stay aligned. vUF is loaded from the inbox record in
                    ' Load.
                    SQL += " and e.UFEmitente = ?"
                    Comando.Parameters.AddWithValue("@UF", vUF)
                ElseIf cmbFiltroValidacoes.Text.EndsWith(" Interestaduais") Then
                    SQL += " and e.UFEmitente <> ?"
                    Comando.Parameters.AddWithValue("@UF", vUF)
                End If

                ' The manifestation sheet's filter lists only the keys the imported sheet holds.
                If sender Is btnPlanilhaManifestAplicarFiltro Then
                    Dim Chaves As New List(Of String)
                    For Each Linha As DataGridViewRow In DataGridRelatarManifest.Rows
                        If Not Linha.IsNewRow Then
                            ' Each non-new sheet row adds one "?" and one parameter, numbered
                            ' @Chave1, @Chave2 and so on. The list grows in step with the
                            ' parameters, so the IN clause and the bindings line up.
                            Chaves.Add("?")
                            Comando.Parameters.AddWithValue("@Chave" & Chaves.Count, Linha.Cells("ChaveAcessoNFE").Value.ToString.Trim)
                        End If
                    Next
                    ' With an empty sheet no IN clause is added, and the sheet filter then
                    ' restricts nothing.
                    If Chaves.Count <> 0 Then SQL += " and e.ChaveAcessoNFE in (" & String.Join(",", Chaves) & ")"
                End If

                ' The gap report takes its range from the first and last grid rows, so it depends
                ' on this ascending order by NumeroNFE within a series.
                SQL += " order by e.Serie, e.NumeroNFE"
            End If

            Comando.CommandText = SQL
            Dim DS As New DataSet
            Dim Adaptador As New OleDbDataAdapter(Comando)
            ' Fill runs the command and puts the rows into a table named "Tabela" in the DataSet.
            Adaptador.Fill(DS, "Tabela")
            DataGridView1.DataSource = DS
            ' DataMember is needed because the DataSource is the whole DataSet rather than one
            ' table.
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDbException
            ' Database errors are caught before the general handler and shown as a message. The
            ' grid stays as cleared at the start.
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Cursor = Cursors.Default
            ' Fill normally closes the connection it opened, so this close only acts if the
            ' connection was left open.
            If Conexao IsNot Nothing AndAlso Conexao.State = ConnectionState.Open Then Conexao.Close()
        End Try

    End Sub

End Class
