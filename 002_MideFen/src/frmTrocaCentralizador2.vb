Imports System.Data.OleDb

Public Class frmTrocaCentralizador2
    ''' <summary>
    ''' Filled by btnPopularCombo_Click as a comma-separated list of inbox codes, each passed
    ''' through Funcoes.aspas. It is cleared on every confirmation, so it stays empty when the user
    ''' is "NSQP", AdminUser evaluates to 0, the restriction flag is not "S", or the admin level is
    ''' 5.
    ''' </summary>
    Public CaixasEntradasRestritas As String = ""
    Public PerfilUsuario As String = ""
    Public IDCentralizador As String = ""
    Public GDFELight As String = ""
    Public ConnectionStringDB2 As String = ""
    Public UsuarioLogin As String = ""
    Public AdminUser As String = ""
    ''' <summary>
    ''' Compared with "GFE", "GADGET" and "SPED" to choose the form height and whether the exercise
    ''' controls show. It also sets the Tipobase filter for historical servers and decides whether
    ''' the password button is offered.
    ''' </summary>
    Public OrigemTela As Object = ""
    ''' <summary>
    ''' Set to True only at the end of a confirmation whose database block finished without error.
    ''' It stays False when the form is closed with Escape, when the retry prompt is declined, or
    ''' when the restriction lookup throws.
    ''' </summary>
    Public OKEscolha As Boolean = False
    Public ExercicioEscolhido As String = ""
    Public IPServerHist As String = ""
    Public CaixaEntradaQueFoiSelecionada As String = ""
    ''' <summary>
    ''' When True and the combo holds exactly one entry, Load selects that entry and confirms it at
    ''' once, so the form closes without user input.
    ''' </summary>
    Public PrimeiraVez As Boolean = False
    ''' <summary>
    ''' Filled in Load together with the four lists below. ListaCentralizadoresGDFELight is read by
    ''' the same index as this list, so both must keep the same order.
    ''' </summary>
    Private ListaCentralizadores As New List(Of String)
    Private ListaCentralizadoresGDFELight As New List(Of String)
    Private ListaCaixaEntrada As New List(Of String)
    ''' <summary>
    ''' Entries are hyphen-separated: the first piece is compared with the chosen inbox code, and
    ''' the last piece is taken as the centralizer id. ListaCentralizadorCaixaEntradaGDFELight is
    ''' read by the same index.
    ''' </summary>
    Private ListaCentralizadorCaixaEntrada As New List(Of String)
    Private ListaCentralizadorCaixaEntradaGDFELight As New List(Of String)
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Escape closes and disposes the form without touching OKEscolha, so the caller sees a
    ''' cancelled choice.
    ''' </summary>
    Private Sub frmTrocaCentralizador_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets the exercise combo to "Atual" and the server combo to one blank entry, so index 0 of
    ''' both stays paired. It then loads the permitted lists and fills the main combo from them.
    ''' </summary>
    Private Sub frmTrocaCentralizador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbServerHist.Visible = False
        cmbExercicio.Items.Clear()
        cmbServerHist.Items.Clear()
        cmbExercicio.Items.Add("Atual")
        cmbServerHist.Items.Add("")
        cmbExercicio.SelectedIndex = 0
        cmbServerHist.SelectedIndex = 0
        btnTrocarSenhaAdmin.Visible = False
        ExercicioEscolhido = ""
        IPServerHist = ""
        ' A height of 105 shows only the top row. 150 also shows the exercise controls, which are
        ' hidden for any other origin.
        Me.Height = 105
        If OrigemTela = "GFE" Or OrigemTela = "GADGET" Then
            Me.Height = 150
        ElseIf OrigemTela = "SPED" Then
            Me.Height = 150
        Else
            cmbExercicio.Visible = False
            btnTrocaExercicio.Visible = False
        End If

        ' Receives the connection, origin, login, admin level and the five lists. The main combo
        ' is built only from these lists afterwards.
        Funcoes.BuscaCentralizadores_CaixasEntradas_Permitidas(ConnectionStringDB2, OrigemTela, _
                                                               UsuarioLogin, AdminUser, _
                                                               ListaCentralizadores, ListaCentralizadoresGDFELight, _
                                                               ListaCaixaEntrada, ListaCentralizadorCaixaEntrada, ListaCentralizadorCaixaEntradaGDFELight)
        ' Calls the checkbox handler directly to fill the combo for the current check state.
        ' Nothing else fills the combo during Load.
        chkPorCaixaEntrada_CheckedChanged(chkPorCaixaEntrada, e)
        If OrigemTela = "GFE" Then
            btnTrocarSenhaAdmin.Visible = True
        End If
        ' Auto-confirmation runs only when there is a single choice and PrimeiraVez is True.
        If cmbServidorLocalCentralizador.Items.Count = 1 And PrimeiraVez = True Then
            cmbServidorLocalCentralizador.SelectedIndex = 0
            btnPopularCombo_Click(btnPopularCombo, e)
        End If
    End Sub

    ''' <summary>
    ''' Resolves IDCentralizador and GDFELight from the selection and reads the chosen exercise and
    ''' historical server IP. It then computes the inbox restrictions, sets OKEscolha and closes the
    ''' form.
    ''' </summary>
    Private Sub btnPopularCombo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopularCombo.Click
        ' If nothing is selected, answering No closes the form with OKEscolha still False.
        ' Answering Yes returns to the form so the user can pick.
        If cmbServidorLocalCentralizador.Text.Trim.Length = 0 Or cmbServidorLocalCentralizador.SelectedIndex = -1 Then
            If MsgBox(IIf(chkPorCaixaEntrada.Checked = False, "Nenhum Centralizador Selecionado.", "Nenhuma Caixa de Entrada Selecionada.") & " Tentar Novamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                Me.Close()
                Me.Dispose()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            ' The id is the last hyphen piece of the entry. For example, "Matriz - 100" splits
            ' into "Matriz " and " 100", which gives "100".
            Dim CNPJSelecionadoSelecionado() As String = cmbServidorLocalCentralizador.Text.Split("-")
            If chkPorCaixaEntrada.Checked = False Then
                IDCentralizador = CNPJSelecionadoSelecionado(CNPJSelecionadoSelecionado.Length - 1).Trim
                ' Uses the combo index to read the parallel list. This relies on the checkbox
                ' handler having added ListaCentralizadores to the combo in order.
                GDFELight = ListaCentralizadoresGDFELight(cmbServidorLocalCentralizador.SelectedIndex)
            Else
                ' In inbox mode the last piece is the inbox code. The loop finds the first entry
                ' whose first piece equals that code and takes the centralizer id and GDFELight
                ' from the same index. If no entry matches, both keep their previous values and
                ' only the code is kept.
                CaixaEntradaQueFoiSelecionada = CNPJSelecionadoSelecionado(CNPJSelecionadoSelecionado.Length - 1).Trim
                For i As Integer = 0 To ListaCentralizadorCaixaEntrada.Count - 1
                    If ListaCentralizadorCaixaEntrada.Item(i).Split("-")(0) = CaixaEntradaQueFoiSelecionada Then
                        IDCentralizador = ListaCentralizadorCaixaEntrada.Item(i).Split("-")(ListaCentralizadorCaixaEntrada.Item(i).Split("-").Length - 1).Trim
                        GDFELight = ListaCentralizadorCaixaEntradaGDFELight(i)
                        ' After a match, the stored value becomes the full combo text instead of
                        ' the bare code.
                        CaixaEntradaQueFoiSelecionada = cmbServidorLocalCentralizador.Text
                        Exit For
                    End If
                Next
            End If
        End If
        ExercicioEscolhido = cmbExercicio.Text.Trim
        ' cmbServerHist is filled in step with cmbExercicio, so the exercise index selects its
        ' server IP. "Atual" at index 0 gives a blank IP.
        IPServerHist = cmbServerHist.Items(cmbExercicio.SelectedIndex).ToString.Trim
        Dim cn As New OleDbConnection
        Dim cn10 As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn.ConnectionString = ConnectionStringDB2

        ' Unlike Load, GADGET falls into the Else branch here: it gets height 105 and the exercise
        ' controls are hidden.
        Me.Height = 105
        If OrigemTela = "GFE" Then
            Me.Height = 150
        ElseIf OrigemTela = "SPED" Then
            Me.Height = 150
        Else
            cmbExercicio.Visible = False
            btnTrocaExercicio.Visible = False
        End If
        CaixasEntradasRestritas = ""
        Dim ChkCaixaEntradaRestrita As String = "N"
        Try
            Dim Conta As Integer = -1

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The restriction lookup runs only for users other than "NSQP" whose AdminUser is
            ' nonzero under Val.
            If UsuarioLogin <> "NSQP" And Val(AdminUser) <> 0 Then

                ' isnull turns a null flag into 'N'. If no row exists, ChkCaixaEntradaRestrita
                ' keeps its default "N".
                Dim SQL As String = "select RestricaoCx = isnull(RestricaoCx,'N') from TORROREXUsuariosAdminCentralizadores u (nolock)"
                SQL = SQL & " where CPF = ?"
                SQL = SQL & " and Centralizador = ?"

                cmd.Connection = cn
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("CPF", UsuarioLogin.Trim)
                cmd.Parameters.AddWithValue("Centralizador", IDCentralizador.Trim)
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                If dr.Read Then
                    ChkCaixaEntradaRestrita = dr("RestricaoCx").ToString.Trim
                End If
                dr.Close()

                ' The inbox list is read only for restricted users whose admin level is not 5.
                If ChkCaixaEntradaRestrita = "S" And Val(AdminUser) <> "5" Then
                    SQL = "select CaixaEntrada  from TORROREXUsuariosAdminCaixasEntradas u (nolock)"
                    SQL = SQL & " where CPF = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("CPF", UsuarioLogin.Trim)
                    ' For "Atual" the query is limited to the chosen centralizer. For a historical
                    ' year, all of the user's inboxes are returned. Parameters are added in the
                    ' order of the ? placeholders, because OleDb binds them by position.
                    If ExercicioEscolhido.Trim = "Atual" Then
                        SQL = SQL & " and Centralizador = ?"
                        cmd.Parameters.AddWithValue("Centralizador", IDCentralizador.Trim)
                    End If

                    cmd.Connection = cn
                    cmd.CommandText = SQL
                    dr = cmd.ExecuteReader
                    While dr.Read
                        CaixasEntradasRestritas = CaixasEntradasRestritas & Funcoes.aspas(dr("CaixaEntrada").ToString.Trim) & ","
                    End While
                    dr.Close()

                    ' Drops the trailing comma left by the loop above.
                    If CaixasEntradasRestritas.Trim.Length > 0 Then
                        CaixasEntradasRestritas = CaixasEntradasRestritas.Substring(0, CaixasEntradasRestritas.Trim.Length - 1)
                    End If
                End If

            End If
        Catch ex As Exception
            ' Exit Sub still runs the Finally block, so the connection is closed. The form stays
            ' open with OKEscolha False.
            MsgBox("Mensagem do Sistema: " & ex.Message, MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        OKEscolha = True

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Not allowed in inbox mode. Otherwise it resets both combos to their paired index-0 entries
    ''' and appends one historical server and year per row for the selected centralizer.
    ''' </summary>
    Private Sub btnTrocaExercicio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTrocaExercicio.Click
        If chkPorCaixaEntrada.Checked = True Then
            MsgBox("Opção Não Permitida Quando Selecionando Por Caixa de Entrada.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        Else
            cmbExercicio.Items.Clear()
            cmbExercicio.Items.Add("Atual")
            cmbExercicio.SelectedIndex = 0
            cmbServerHist.Items.Clear()
            cmbServerHist.Items.Add("")
        End If
        If cmbServidorLocalCentralizador.Text.Trim.Length = 0 Then
            MsgBox("Nenhum Centralizador Selecionado.", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        Else
            Dim CNPJSelecionadoSelecionado() As String = cmbServidorLocalCentralizador.Text.Split("-")
            Dim CentralizadorSelecionado As String = CNPJSelecionadoSelecionado(CNPJSelecionadoSelecionado.Length - 1).Trim
            Dim GDFELight As String = ""
            Dim Centralizador As String = ""
            Dim KeyCheck As String = ""

            Dim cn10 As New OleDbConnection
            Dim cn As New OleDbConnection
            Dim cmd As New OleDbCommand
            cn10.ConnectionString = ConnectionStringDB2
            Try

                If cn10.State = ConnectionState.Closed Then
                    cn10.Open()
                End If
                ' Rows with Ano 'ONLI' are excluded. GFE and GADGET filter on Tipobase 'C' and
                ' SPED on 'S'; any other origin has no Tipobase filter. GADGET also requires a
                ' non-empty CaixaEntrada.
                Dim SQL As String = "select distinct IPServidor, Ano from TORROREXServidores (nolock) "
                SQL &= " where Ano <> 'ONLI'"
                If OrigemTela = "GFE" Then
                    SQL &= " and Tipobase = 'C'"
                ElseIf OrigemTela = "SPED" Then
                    SQL &= " and Tipobase = 'S'"
                ElseIf OrigemTela = "GADGET" Then
                    SQL &= " and Tipobase = 'C'"
                End If
                SQL &= " and Centralizador = ?"
                If OrigemTela = "GADGET" Then
                    SQL &= " and CaixaEntrada <>''"
                End If

                cmd.Connection = cn10
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("Centralizador", CentralizadorSelecionado)
                Dim dr As OleDbDataReader = cmd.ExecuteReader

                ' The IP and the year are added together, keeping the two combos index-aligned for
                ' the lookup at confirmation.
                While dr.Read
                    cmbServerHist.Items.Add(dr("IPServidor").ToString.Trim)
                    cmbExercicio.Items.Add(dr("Ano").ToString.Trim)
                End While
                dr.Close()

            Catch ex As Exception
                MsgBox("Mensagem do Sistema: " & ex.Message, MsgBoxStyle.Information, "MENSAGEM")
            Finally
                If cn10.State = ConnectionState.Open Then
                    cn10.Close()
                End If
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Only the exercise list is reset, leaving "Atual" at index 0. That index still maps to the
    ''' blank first entry of cmbServerHist, even if historical servers remain listed after it.
    ''' </summary>
    Private Sub cmbServidorLocalCentralizador_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbServidorLocalCentralizador.SelectedIndexChanged
        cmbExercicio.Items.Clear()
        cmbExercicio.Items.Add("Atual")
        cmbExercicio.SelectedIndex = 0
    End Sub

    Private Sub btnTrocaExercicio_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTrocaExercicio.MouseHover
        ToolTip1.SetToolTip(sender, "Clique para carregar Exercícios da Base Histórica (se houver)")
    End Sub

    ''' <summary>
    ''' Opens the password dialog modally, and only for the GFE origin, passing it the connection
    ''' string and the trimmed login.
    ''' </summary>
    Private Sub btnTrocarSenhaAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTrocarSenhaAdmin.Click
        If OrigemTela = "GFE" Then
            Dim frmSenhatela As New frmTORROREXTrocaSenha
            frmSenhatela.ConnectionStringDB2 = ConnectionStringDB2
            frmSenhatela.UsuarioLogin = UsuarioLogin.Trim
            frmSenhatela.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Restores the base height: 150 for GFE, otherwise 105.
    ''' </summary>
    Private Sub btnCancelSenha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelSenha.Click
        Me.Height = 105
        If OrigemTela = "GFE" Then
            Me.Height = 150
        End If
    End Sub

    ''' <summary>
    ''' Requires both fields to be non-empty and equal after trimming, then asks for confirmation.
    ''' Only then does it update Senha for the row whose CPF equals the login.
    ''' </summary>
    Private Sub btnOKSenha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOKSenha.Click

        If txtSenha.Text.Trim.Length = 0 Then
            MsgBox("Senha Não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf txtSenhaConfirmar.Text.Trim.Length = 0 Then
            MsgBox("Confirmação da Senha Não Informada!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf txtSenha.Text.Trim <> txtSenhaConfirmar.Text.Trim Then
            MsgBox("Senha Não Confere!", MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf MsgBox("Deseja Alterar a Senha Para a Senha Informada e Confirmada ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Dim cn As New OleDbConnection
            Dim cn2 As New OleDbConnection
            Dim cmd As New OleDbCommand

            cn.ConnectionString = ConnectionStringDB2
            Dim Conta As Integer = -1
            Try

                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                Dim SQL As String = "update TORROREXUsuariosAdmin set Senha = ?"
                SQL = SQL & " where CPF = ?"

                cmd.Connection = cn
                cmd.CommandText = SQL
                ' Senha is added before CPF to match the placeholder order, because OleDb
                ' parameters are positional.
                cmd.Parameters.AddWithValue("Senha", txtSenha.Text.Trim)
                cmd.Parameters.AddWithValue("CPF", UsuarioLogin.Trim)
                cmd.ExecuteNonQuery()

                MsgBox("Senha Alterada Com Sucesso! Utilize-a na proxima vez que for fazer um Logon no Sistema!", MsgBoxStyle.Exclamation, "MENSASGEM")
                ' Reuses the cancel handler to restore the form height after a successful change.
                btnCancelSenha_Click(btnCancelSenha, e)
            Catch ex As Exception
                MsgBox("Mensagem do Sistema: " & ex.Message, MsgBoxStyle.Information, "MENSAGEM")
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
                cn.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the main combo from the stored lists and clears any chosen inbox. In centralizer
    ''' mode it preselects the entry whose last hyphen piece equals IDCentralizador. If several
    ''' entries match, the last one wins.
    ''' </summary>
    Private Sub chkPorCaixaEntrada_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPorCaixaEntrada.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor appear before the combo is cleared and refilled.
        Application.DoEvents()
        cmbServidorLocalCentralizador.Items.Clear()
        cmbServidorLocalCentralizador.Text = ""
        CaixaEntradaQueFoiSelecionada = ""
        Dim PosicaoNolimite As Integer = -1

        If chkPorCaixaEntrada.Checked = False Then
            For i As Integer = 0 To ListaCentralizadores.Count - 1
                cmbServidorLocalCentralizador.Items.Add(ListaCentralizadores.Item(i))
                If IDCentralizador = ListaCentralizadores.Item(i).Split("-")(ListaCentralizadores.Item(i).Split("-").Length - 1) Then
                    PosicaoNolimite = i
                End If
            Next
        Else
            ' In inbox mode no entry is preselected, because PosicaoNolimite stays -1.
            For i As Integer = 0 To ListaCaixaEntrada.Count - 1
                cmbServidorLocalCentralizador.Items.Add(ListaCaixaEntrada.Item(i))
            Next
        End If
        cmbServidorLocalCentralizador.SelectedIndex = PosicaoNolimite
        Me.Cursor = Cursors.Default
    End Sub

End Class
