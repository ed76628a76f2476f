' Updates ticket flags on inbox rows of TORROREXCaixaEntrada, resolves a centralizer's connection
' string, and loads dashboard data from the PrTORROREXTurboSpedTicket procedure. Each method opens
' its own OleDbConnection on a connection string passed in, builds the SQL text by concatenation,
' and closes the connection in Finally, so no connection state is shared between calls. Errors are
' shown in a message box and not rethrown, so a caller's only sign of failure is an unchanged
' result. The two dashboard methods turn the centralizer combo box selection into a pipe-separated
' list that the procedure receives as @ListaCentralizadores.
Imports RestSharp
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.VisualBasic
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Data.Sql
Imports System.Security.Cryptography.Pkcs
Imports TORROREXCripto
Imports System.Data.Common

Partial Public Class TSPED

    ''' <summary>
    ''' Sets TicketTSPEDAberturaTicket on the inbox row matched by centralizer and identification. A
    ''' value of "A" also stamps the last activation time and "P" the last deactivation time, both
    ''' taken from the server's GETDATE().
    ''' </summary>
    Public Sub AlteraTicketTSPEDAberturaTicket(ByVal ConnectionStringDB2 As String, ByVal TicketTSPEDAberturaTicket As String, ByVal Centralizador As String, ByVal CaixaEntrada As String)
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim cSQL As String = ""

        cm.Connection = cn

        Try
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' The trailing comma here is completed by one of the two timestamp assignments that
            ' follow.
            cSQL = "update TORROREXCaixaEntrada set TicketTSPEDAberturaTicket =  " & Funcoes.aspas(TicketTSPEDAberturaTicket) & ","

            If TicketTSPEDAberturaTicket = "A" Then
                cSQL = cSQL & "DataHoraUltimaAtivacaoTicketTSPEDAberturaTicket = GETDATE()"

            ElseIf TicketTSPEDAberturaTicket = "P" Then
                cSQL = cSQL & "DataHoraUltimaDesativacaoTicketTSPEDAberturaTicket = GETDATE()"

            End If

            ' Both centralizer and inbox must match. If no row matches, ExecuteNonQuery changes
            ' nothing and raises no error.
            cSQL += " WHERE Centralizador=" & Funcoes.aspas(Centralizador)
            cSQL += " AND Identificacao =" & Funcoes.aspas(CaixaEntrada)

            cm.CommandText = cSQL
            cm.ExecuteNonQuery()

        Catch ex As OleDbException
            ' Nothing is rethrown, so the caller cannot tell whether the row was changed.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Performs the same flag-and-timestamp update as AlteraTicketTSPEDAberturaTicket, but for
    ''' TicketTSPEDFilaNFEntradaHabilitado. Activation ("A") first checks the inbox's registration
    ''' on the ConnectionStringDB database and then writes on ConnectionStringDB2.
    ''' </summary>
    Public Sub AlteraTicketTSPEDFilaNFEntradaHabilitado(ByVal ConnectionStringDB2 As String, ByVal ConnectionStringDB As String, ByVal TicketTSPEDFilaNFEntradaHabilitado As String, ByVal Centralizador As String, ByVal CaixaEntrada As String)
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim cSQL As String = ""
        Dim usoentrada As String
        Dim regracadastro As String
        Dim Resp As MsgBoxResult

        cm.Connection = cn

        Try

            If TicketTSPEDFilaNFEntradaHabilitado = "A" Then

                cn.ConnectionString = ConnectionStringDB
                If cn.State = ConnectionState.Closed Then cn.Open()

                usoentrada = ""
                regracadastro = ""

                ' This filter uses only the inbox identification, not the centralizer. Only the
                ' first row read supplies the two values.
                cSQL = "select DefaulUsoNFEntrada, RegraConversaoCadProdutos from TORROREXCaixaEntrada with (NOLOCK)"
                cSQL += " where Identificacao = " & Funcoes.aspas(CaixaEntrada)
                cm.CommandText = cSQL
                dr = cm.ExecuteReader()
                If dr.Read Then
                    usoentrada = dr("DefaulUsoNFEntrada").ToString.Trim
                    regracadastro = dr("RegraConversaoCadProdutos").ToString.Trim
                End If
                dr.Close()

                ' A missing default use blocks activation. The thrown Exception lands in the
                ' generic Catch below, which shows its text, so the update never runs.
                If usoentrada.Trim.Length = 0 Then
                    Throw New Exception("Caixa de Entrada Não Possui Uso Aplicação Default em seu Cadastro! Impossível Ativar!")
                End If

                ' The connection must be closed before its ConnectionString is switched to
                ' ConnectionStringDB2 below, because ADO.NET refuses to change it on an open
                ' connection.
                If cn.State = ConnectionState.Open Then cn.Close()

                ' A missing conversion rule only produces a warning. Answering No leaves the row
                ' unchanged, and Finally still closes the connection.
                If regracadastro.Trim.Length = 0 Then
                    Resp = MsgBox("Caixa de Entrada Não Possui em Seu Cadastro Regra de Conversão de Cadastro de Produto. Confirma Ativação Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM")
                    If Resp = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

            End If

            ' Both deactivation and confirmed activation reach this point. For "P" the
            ' registration checks above are skipped.
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            cSQL = "update TORROREXCaixaEntrada set TicketTSPEDFilaNFEntradaHabilitado =  " & Funcoes.aspas(TicketTSPEDFilaNFEntradaHabilitado) & ","

            If TicketTSPEDFilaNFEntradaHabilitado = "A" Then
                cSQL = cSQL & "DataHoraUltimaAtivacaoTicketTSPEDFilaNFEntrada = GETDATE()"

            ElseIf TicketTSPEDFilaNFEntradaHabilitado = "P" Then
                cSQL = cSQL & "DataHoraUltimaDesativacaoTicketTSPEDFilaNFEntrada = GETDATE()"

            End If

            cSQL += " WHERE Centralizador=" & Funcoes.aspas(Centralizador)
            cSQL += " AND Identificacao =" & Funcoes.aspas(CaixaEntrada)

            cm.CommandText = cSQL
            cm.ExecuteNonQuery()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Writes StatusFilaTicketTSPED exactly as given, with no timestamp, on the inbox row matched
    ''' by centralizer and identification.
    ''' </summary>
    Public Sub AlteraStatusFilaTicketTSPED(ByVal ConnectionStringDB2 As String, ByVal StatusFilaTicketTSPED As String, ByVal Centralizador As String, ByVal CaixaEntrada As String)
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim cSQL As String = ""

        cm.Connection = cn

        Try
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            cSQL = "update TORROREXCaixaEntrada set StatusFilaTicketTSPED =  " & Funcoes.aspas(StatusFilaTicketTSPED)

            cSQL += " WHERE Centralizador=" & Funcoes.aspas(Centralizador)
            cSQL += " AND Identificacao =" & Funcoes.aspas(CaixaEntrada)

            cm.CommandText = cSQL
            cm.ExecuteNonQuery()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Reads the centralizer record on ConnectionStringDB2 and passes its base type, server, port
    ''' and history IP, together with the trimmed login, to
    ''' Funcoes.RetornaProviderDatabaseCentralizador, whose result is returned. An unknown
    ''' centralizer or any error yields an empty string.
    ''' </summary>
    Public Function RemontarStringConexaoComCentralizador(ByVal ConnectionStringDB2 As String, ByVal UsuarioLogin As String, ByVal Centralizador As String) As String
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim cSQL As String = ""
        Dim cResp As String = ""

        cm.Connection = cn

        Try

            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            cSQL = "select c.TipoBase,"
            cSQL += "c.ServidorLocalRemoto,"
            cSQL += "c.IPServerHist1,"
            cSQL += "c.PortaIP"
            cSQL += " from TORROREXCentralizador c (nolock)"
            cSQL += " where c.Identificacao = " & Funcoes.aspas(Centralizador)
            ' A null TipoRegistro counts as 'C', so rows with a null type and rows with an
            ' explicit 'C' are the only ones matched.
            cSQL += " AND isnull(c.TipoRegistro,'C') = 'C'"
            cm.CommandText = cSQL
            dr = cm.ExecuteReader()
            If dr.Read Then
                ' Only the first row read is used, and every field is trimmed before it is passed
                ' on.
                cResp = Funcoes.RetornaProviderDatabaseCentralizador(Centralizador, dr("TipoBase").ToString.Trim, dr("ServidorLocalRemoto").ToString.Trim, dr("PortaIP").ToString.Trim, UsuarioLogin.Trim, dr("IPServerHist1").ToString.Trim, "")
            End If
            dr.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

        Return cResp

    End Function

    Public Sub RefreshDashBoard(ByVal ConnectionStringDB2 As String, ByVal PerfilUsuario As String, ByRef Tabela As DataTable, ByRef cmbCentralizador As ToolStripComboBox, ByRef cmbCaixaEntrada As ToolStripComboBox, ByVal DeData As String, ByVal AteData As String, ByVal CPF As String, ByVal Usuarios As String)

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim cSQL As String = ""
        Dim ListaCentralizadores As String
        Dim idxC As Integer
        Dim dr As OleDbDataReader
        Dim da As OleDbDataAdapter
        Dim ds As DataSet

        cm.Connection = cn

        ListaCentralizadores = ""

        ' PerfilUsuario is compared as a string, so "10" sorts below "5" and takes the ElseIf
        ' branch, while "6" through "9" take the Else branch.
        If PerfilUsuario = "5" Then
            If cmbCentralizador.Text <> "<Todos>" Then
                ' The identifier is the text after the last hyphen in the combo text; for
                ' "Matriz-001" the list becomes "001".
                ListaCentralizadores = cmbCentralizador.Text.Split("-"c)(cmbCentralizador.Text.Split("-"c).Length - 1)
            Else
                For idxC = 0 To cmbCentralizador.Items.Count - 1
                    If cmbCentralizador.Items.Item(idxC).ToString <> "<Todos>" Then
                        ListaCentralizadores = ListaCentralizadores & cmbCentralizador.Items.Item(idxC).ToString.Split("-"c)(cmbCentralizador.Items.Item(idxC).ToString.Split("-"c).Length - 1) & "|"
                    End If
                Next
                If ListaCentralizadores.Trim.Length <> 0 Then
                    ' Drops the trailing pipe: "001|002|" (length 8) is cut to its first 7
                    ' characters, giving "001|002".
                    ListaCentralizadores = Mid(ListaCentralizadores, 1, ListaCentralizadores.Trim.Length - 1)
                End If
            End If

        ElseIf PerfilUsuario < "5" Then

            If cmbCentralizador.Text <> "<Todos>" Then
                ListaCentralizadores = cmbCentralizador.Text.Split("-"c)(cmbCentralizador.Text.Split("-"c).Length - 1)
            End If

        Else

            cm.Connection = cn
            ' Tag ends up holding the same pipe-separated list of inbox identifiers, or stays
            ' empty when the user administers none.
            cmbCaixaEntrada.Items.Clear()
            cmbCaixaEntrada.Tag = ""

            Try
                cn.ConnectionString = ConnectionStringDB2
                If cn.State = ConnectionState.Closed Then cn.Open()

                cSQL = "SELECT"
                cSQL += " e.Identificacao, e.Nome"
                cSQL += " FROM TORROREXCaixaEntrada e with (NOLOCK)"
                cSQL += " WHERE isnull(e.TSPED,'N') = 'S'"

                cSQL += " and exists (select * from TORROREXUsuariosAdminCaixasEntradas u (nolock)"
                ' The Usuarios argument, not the CPF argument, is matched against u.CPF.
                cSQL += " where u.CPF = " & Funcoes.aspas(Usuarios)
                cSQL += " and u.Centralizador = e.Centralizador"
                cSQL += " and u.CaixaEntrada = e.Identificacao"

                If cmbCentralizador.Text <> "<Todos>" Then
                    ' Right(..., 14) takes the last 14 characters of the combo text as the
                    ' identifier, unlike the hyphen split used in the other branches.
                    cSQL += " and u.Centralizador = " & Funcoes.aspas(Right(cmbCentralizador.Text, 14))
                End If

                If cmbCaixaEntrada.Text <> "<Todos>" Then
                    cSQL += " and e.Identificacao = " & Funcoes.aspas(Right(cmbCaixaEntrada.Text, 14))
                End If

                cSQL += " )"

                cSQL += " ORDER BY e.Nome ASC"
                cm.CommandText = cSQL
                dr = cm.ExecuteReader()
                Do While dr.Read
                    ' In this branch the list holds inbox identifiers from e.Identificacao, not
                    ' centralizers, and it still reaches the procedure as @ListaCentralizadores.
                    ListaCentralizadores = ListaCentralizadores & dr("Identificacao").ToString & "|"
                Loop
                ' A user who administers no TSPED inbox has nothing to see, so the caller keeps its
                ' empty table. With no list the procedure would not be limited to this user's inboxes.
                If ListaCentralizadores.Length = 0 Then
                    dr.Close()
                    Exit Sub
                End If
                ListaCentralizadores = Mid(ListaCentralizadores, 1, ListaCentralizadores.Trim.Length - 1)

                dr.Close()

                cmbCaixaEntrada.Tag = ListaCentralizadores

            Catch ex As OleDbException
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Sub

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Sub

            Finally
                If cn.State = ConnectionState.Open Then cn.Close()

            End Try

        End If

        ' Ensures the connection is closed before its ConnectionString is reassigned below. The
        ' inner Finally has normally done this already.
        If cn.State = ConnectionState.Open Then cn.Close()

        Try
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            cSQL = "exec PrTORROREXTurboSpedTicket"
            cSQL += " @Funcao = 'D'"

            ' An empty list omits the parameter entirely rather than sending an empty string.
            If ListaCentralizadores.Trim.Length <> 0 Then
                cSQL += ", @ListaCentralizadores = " & Funcoes.aspas(ListaCentralizadores)
            End If

            ' Dates are sent only when both strings parse as dates, formatted as yyyy/MM/dd. If
            ' only one of them is valid, neither is sent.
            If IsDate(DeData) And IsDate(AteData) Then
                cSQL += " ,@DataMovimentoDE = " & Funcoes.aspas(Format(CDate(DeData), "yyyy/MM/dd"))
                cSQL += " ,@DataMovimentoATE = " & Funcoes.aspas(Format(CDate(AteData), "yyyy/MM/dd"))
            End If

            If cmbCaixaEntrada.Text <> "<Todos>" Then
                ' An explicit inbox selection is passed as well, using the text after the last
                ' hyphen.
                cSQL += ", @CaixaEntrada = " & Funcoes.aspas(cmbCaixaEntrada.Text.Split("-"c)(cmbCaixaEntrada.Text.Split("-"c).Length - 1))
            End If

            cm.CommandText = cSQL

            ds = New DataSet()
            da = New OleDbDataAdapter()
            da.SelectCommand = cm
            da.Fill(ds, "Tabela")
            ' Tabela is replaced by the first result set. On any error it keeps whatever the
            ' caller passed in.
            Tabela = ds.Tables(0)

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub

    Public Sub RefreshDashBoardTop10(ByVal ConnectionStringDB2 As String, ByVal PerfilUsuario As String, ByRef Tabela As DataTable, ByRef cmbCentralizador As ToolStripComboBox)

        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim cSQL As String = ""
        Dim ListaCentralizadores As String
        Dim idxC As Integer
        Dim da As OleDbDataAdapter
        Dim ds As DataSet

        cm.Connection = cn

        ListaCentralizadores = ""

        If PerfilUsuario >= "5" Then

            If cmbCentralizador.Text <> "<Todos>" Then
                ListaCentralizadores = cmbCentralizador.Text.Split("-"c)(cmbCentralizador.Text.Split("-"c).Length - 1)
            Else
                For idxC = 0 To cmbCentralizador.Items.Count - 1
                    If cmbCentralizador.Items.Item(idxC).ToString <> "<Todos>" Then
                        ListaCentralizadores = ListaCentralizadores & cmbCentralizador.Items.Item(idxC).ToString.Split("-"c)(cmbCentralizador.Items.Item(idxC).ToString.Split("-"c).Length - 1) & "|"
                    End If
                Next
                If ListaCentralizadores.Trim.Length <> 0 Then
                    ListaCentralizadores = Mid(ListaCentralizadores, 1, ListaCentralizadores.Trim.Length - 1)
                End If
            End If

        Else

            If cmbCentralizador.Text <> "<Todos>" Then
                ListaCentralizadores = cmbCentralizador.Text.Split("-"c)(cmbCentralizador.Text.Split("-"c).Length - 1)
            End If

        End If

        Try
            cn.ConnectionString = ConnectionStringDB2
            If cn.State = ConnectionState.Closed Then cn.Open()

            cSQL = "exec PrTORROREXTurboSpedTicket"
            cSQL += " @Funcao = 'T'"

            ' This call sends no dates and no inbox, only @Funcao and, when non-empty, the
            ' centralizer list.
            If ListaCentralizadores.Trim.Length <> 0 Then
                cSQL += ", @ListaCentralizadores = " & Funcoes.aspas(ListaCentralizadores)
            End If

            cm.CommandText = cSQL

            ds = New DataSet()
            da = New OleDbDataAdapter()
            da.SelectCommand = cm
            da.Fill(ds, "Tabela")
            ' Only the first result set is kept. If Fill fails, Tabela is left as the caller
            ' passed it.
            Tabela = ds.Tables(0)

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

    End Sub

End Class
