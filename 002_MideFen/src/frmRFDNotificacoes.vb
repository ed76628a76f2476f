Imports System.Data.OleDb

Public Class frmRFDNotificacoes
    Private Funcoes As New RFDMonitorFuncoes
    Private DataSet As New DataSet
    Public MySettingsConnectionStringDB2 As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public Sistema As String = ""
    ''' <summary>
    ''' Any other value skips the login handling and keeps the list open.
    ''' </summary>
    Public Origem As String = "LoginSistema"

    ''' <summary>
    ''' From login, the list stays open only when two or more new notices exist, after a warning;
    ''' one is opened directly, and then the form closes.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaGrid()
        If Origem = "LoginSistema" Then
            If Me.DataGridView1.ColumnCount > 0 Then
                ' The data call must fill both Ativas and Ineditas; this count of Ineditas rows
                ' picks the path.
                If DataSet.Tables("Ineditas").Rows.Count() >= 2 Then
                    MsgBox("ATENÇÂO: Chegou mais de um uma Mensagem Nova Para Voce!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Return
                ElseIf DataSet.Tables("Ineditas").Rows.Count() = 1 Then
                    If DataSet.Tables("Ineditas").Rows.Count() = 1 Then
                        DisplayNotificacao(DataSet.Tables("Ineditas").Rows(0).Item("IDNotificacao").ToString.Trim)
                    End If
                End If
            End If
            ' Reached with zero or one new notice, so the list closes itself during Load.
            Me.Close()
            Me.Dispose()

        Else

        End If
    End Sub


    ''' <summary>
    ''' ControlBox is off, so this button is the only way to close the form.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CarregaGrid()
        ' The same DataSet is refilled after each viewed notice, so old tables are dropped first.
        DataSet.Tables.Clear()

        Funcoes.RecuperaNotificacoesAtivas(DataSet, MySettingsConnectionStringDB2, Sistema, MySettingsUsuarioLogin)

        DataGridView1.DataSource = DataSet
        DataGridView1.DataMember = "Ativas"

        ' With no bound columns there is nothing to format; the steps below expect IDNotificacao
        ' and Titulo to exist.
        If DataGridView1.ColumnCount() = 0 Then
            Return
        End If

        Me.DataGridView1.Columns("IDNotificacao").HeaderText = "ID Notificacao"
        Me.DataGridView1.Columns("IDNotificacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("IDNotificacao").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridView1.Columns("IDNotificacao").DefaultCellStyle.Format() = ""
        Me.DataGridView1.Columns("IDNotificacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Me.DataGridView1.Columns("Titulo").HeaderText = "Título"
        Me.DataGridView1.Columns("Titulo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.Columns("Titulo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns("Titulo").DefaultCellStyle.Format() = ""
        Me.DataGridView1.Columns("Titulo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Me.DataGridView1.DefaultCellStyle.NullValue() = ""
        Me.DataGridView1.DefaultCellStyle.WrapMode() = DataGridViewTriState.[True]

        Me.DataGridView1.AllowUserToAddRows() = False
        Me.DataGridView1.AllowUserToDeleteRows() = False
        Me.DataGridView1.AllowUserToResizeColumns() = True
        Me.DataGridView1.AllowUserToResizeRows() = False


        Dim Formato As DataGridViewCellStyle
        Formato = New DataGridViewCellStyle()
        Formato.BackColor = Color.FromArgb(216, 228, 248)
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = Formato

        Me.DataGridView1.MultiSelect() = False
        Me.DataGridView1.ReadOnly() = True
        Me.DataGridView1.SelectionMode() = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.RowHeadersVisible() = False

    End Sub

    Private Sub DisplayNotificacao(ByVal IDNotificacao As String)
        Dim MyConnection As New OleDbConnection
        Dim MyCommand As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim m_sSQL As String = ""
        Dim NotificacaoAcaoCliente As String
        Dim NotificacaoTexto As String

        MyConnection.ConnectionString = MySettingsConnectionStringDB2
        MyCommand.Connection = MyConnection

        Try
            If MyConnection.State = ConnectionState.Closed Then
                MyConnection.Open()
            End If

            NotificacaoAcaoCliente = ""
            NotificacaoTexto = ""

            m_sSQL = "select n.IDNotificacao, n.AcaoCliente, n.Texto"
            m_sSQL = m_sSQL & " from RFDNotificacoesClientes n with (NOLOCK)"
            m_sSQL = m_sSQL & " where  n.IDNotificacao = ?"

            MyCommand.CommandText = m_sSQL
            ' OLE DB markers are positional, so parameters must be added in the order the question
            ' marks appear.
            MyCommand.Parameters.AddWithValue("?", IDNotificacao)
            dr = MyCommand.ExecuteReader()
            ' With no matching row, both values stay empty and the window opens with an empty
            ' page.
            If dr.Read() Then
                NotificacaoAcaoCliente = dr("AcaoCliente").ToString.Trim()
                NotificacaoTexto = dr("Texto").ToString.Trim()
            End If
            dr.Close()

            Dim frmIE As New frmTORROREXBrowseIE
            frmIE.MySettingsConnectionStringDB2 = MySettingsConnectionStringDB2
            frmIE.NotificacaoAcaoCliente = NotificacaoAcaoCliente
            frmIE.NotificacaoCPF = MySettingsUsuarioLogin
            frmIE.NotificacaoMicrocomputador = ""

            frmIE.IDNotificacao = IDNotificacao

            If Mid(NotificacaoTexto, 1, 4).ToUpper() = "http".ToUpper() Then
                frmIE.URL = NotificacaoTexto
            Else
                frmIE.ConteudoPaginaHTML = NotificacaoTexto
            End If
            ' This is modal, so the grid reload below waits until the notice window closes.
            frmIE.ShowDialog()

            CarregaGrid()

        Catch ex As Exception
            ' The error is shown and not rethrown; Finally still closes the connection.
            MsgBox("Erro: " & ex.Message)
            Return
        Finally
            If MyConnection.State = ConnectionState.Open Then
                MyConnection.Close()
            End If
        End Try

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim IDNotificacao As String

        ' A double-click on the header row arrives with RowIndex -1.
        If e.RowIndex < 0 Then
            Return
        End If

        IDNotificacao = DataGridView1.Rows(e.RowIndex).Cells("IDNotificacao").Value.ToString.Trim
        If IDNotificacao.Trim.Length = 0 Then
            Return
        End If

        DisplayNotificacao(IDNotificacao)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim CaminhoAtualizacoes As String = "http://suporte.example/kb/pt-br/category/ultimas-atualizacoes?menuId=3016-11977-0&ticketId="

        ' The shell opens the address in the default browser.
        System.Diagnostics.Process.Start(CaminhoAtualizacoes)
    End Sub

End Class
