' A Windows form that works out quarterly IRPJ and CSLL amounts and prints them. Refresh, which
' also runs on load, follows a fixed chain: CalculaReceitaBruta sums three revenue amounts over
' the chosen month and the two months before it, BuscaPresuncao reads the percentages for
' CaixaEntrada, and the two Calcula methods fill the text boxes from both results. The methods
' pass data only through the shared class-level fields, so that order matters. Print copies the
' text boxes into a one-row report table and shows it in a Crystal Reports viewer.
Imports System.Windows.Forms
Imports RalvaNia.TORROREXMonitorServices
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmTORROREXApuracaoImpCSLL
    Inherits System.Windows.Forms.Form
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim strSqlectSQL As String = "" 'obter  uma consulta
    ''' <summary>
    ''' The connection, command and reader are shared by every query method; each method sets the
    ''' connection string, opens the connection and closes it again in its Finally block.
    ''' </summary>
    Dim DB As New OleDb.OleDbConnection
    Dim cmd As New OleDb.OleDbCommand
    Dim objTran As OleDb.OleDbTransaction
    Dim RS As OleDb.OleDbDataReader
    Dim SQL As String = "" 'obter  uma consulta
    Public PRD As String = "N"
    Public INTE As String = "N"
    Public TSPED As String = "N"
    Public MySettingsPerfilUsuario As String = "" 'PerfilUsuario
    ''' <summary>
    ''' The caller must set the CENTRALIZADOR connection string and CaixaEntrada before the form is
    ''' shown, because Load queries with them straight away.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = "" 'ConnectionStringMYGASGER
    Public MySettingsConnectionStringCENTRALIZADOR As String = "" 'ConnectionStringCENTRALIZADOR
    Public MySettingsIDCentralizador As String = ""
    Public RegimeTributario As String = ""
    Public MySettingsUsuarioLogin As String = "" 'UsuarioLogin
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public IndAtiv As String = ""
    Public TelaOrigem As String = ""
    Public EstaServidorHistorico As String = ""
    Public NomeCaixaEntrada As String = ""
    Public ConnectionStringSPED As String = "" ' Conexão com a base Fisica no VB.
    Public CaixaEntrada As String = ""
    Private ManutencaoProibida As Boolean = False
    Private UsarBaseFisicaSPED As Boolean = False
    ''' <summary>
    ''' CalculaReceitaBruta writes these revenue totals and resets them to 0 on each call; the
    ''' presumption percentages below are never reset, so a stored value that matches no option
    ''' keeps the previous percentage.
    ''' </summary>
    Dim ReceitaBrutaIRPJComercio As Double = 0
    Dim ReceitaBrutaIRPJServico As Double = 0
    Dim ReceitaBrutaCSLL As Double = 0
    Dim ReceitaBrutaTotal As Double = 0
    Dim PresuncaoIRPJComercio As Double = 0
    Dim PresuncaoIRPJServico As Double = 0
    Dim PresuncaoCSLL As Double = 0
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by every editable amount box. On leaving a box it rewrites the text with two decimals
    ''' using the current culture, and an empty box becomes 0 with two decimals.
    ''' </summary>
    Private Sub txtPresuncao16_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPresuncao16.Leave, txtPresuncao8.Leave, txtPresuncao32.Leave, txtPresuncao160.Leave, txtOutrasReceitasGanhosCapital.Leave, txtLucroPresumido.Leave, txtIRSobreGanhoCapital.Leave, txtIRDevido.Leave, txtIRRF.Leave, txtIRaPagar.Leave, txtIRAdicional.Leave, txtAdicoesCalculos.Leave, txtAdicional.Leave, txtBaseCalculo.Leave, txtImpostoRenda.Leave, txtRendimento.Leave, txtSaldoCredorPeriodoAnterior.Leave, txtSaldoCredorPeriodoSeguinte.Leave, txtValorIRCompensado.Leave
        Dim txt As TextBox

        txt = TryCast(sender, TextBox)
        If Not txt Is Nothing And txt.Text <> "" Then
            txt.Text = FormatNumber(txt.Text, 2)
        Else
            txt.Text = FormatNumber(0, 2)
        End If

    End Sub

    ''' <summary>
    ''' Accepts only digits, backspace and a single comma, matching a comma-decimal culture. Text
    ''' pasted into the box is not checked here.
    ''' </summary>
    Private Sub txtPresuncao16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPresuncao16.KeyPress, txtPresuncao8.KeyPress, txtPresuncao32.KeyPress, txtPresuncao160.KeyPress, txtOutrasReceitasGanhosCapital.KeyPress, txtLucroPresumido.KeyPress, txtIRSobreGanhoCapital.KeyPress, txtIRDevido.KeyPress, txtIRRF.KeyPress, txtIRaPagar.KeyPress, txtIRAdicional.KeyPress, txtAdicoesCalculos.KeyPress, txtAdicional.KeyPress, txtBaseCalculo.KeyPress, txtImpostoRenda.KeyPress, txtRendimento.KeyPress, txtSaldoCredorPeriodoAnterior.KeyPress, txtSaldoCredorPeriodoSeguinte.KeyPress, txtValorIRCompensado.KeyPress
        Dim txt As TextBox
        txt = TryCast(sender, TextBox)
        If Not Char.IsNumber(e.KeyChar) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        End If
        ' Check if a comma is entered.
        If e.KeyChar = "," And InStr(txt.Text, ",") > 0 Then
            ' A comma has already been entered; don't allow another one.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the full refresh so the form opens already filled for the default competence date.
    ''' </summary>
    Private Sub frmTORROREXApuracaoImpCSLL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnRefresh_Click(btnRefresh, e)
    End Sub

    ''' <summary>
    ''' Applies only the comércio percentage to the total revenue, then 15% of that base, plus 10%
    ''' of whatever exceeds 60000. Example: total 1,000,000 at 8 gives 80,000; 15% is 12,000; the
    ''' excess of 20,000 adds 2,000, so 14,000 is due.
    ''' </summary>
    Private Sub CalculaImpostoIRPJ()
        Dim ImpostoRenda As Double
        Dim Adicional As Double
        Dim Adicoes As Double
        Dim IRAdicional As Double
        Dim LucroPresumido As Double

        Try
            'Calculos para o comercio
            LucroPresumido = ReceitaBrutaTotal * (PresuncaoIRPJComercio / 100)
            Me.txtLucroPresumido.Text = FormatNumber(LucroPresumido, 2)
            Me.txtBaseCalculo.Text = FormatNumber(LucroPresumido, 2)

            ImpostoRenda = LucroPresumido * 0.15
            Me.txtImpostoRenda.Text = FormatNumber(ImpostoRenda, 2)

            Adicional = 0.0
            Adicoes = 0.0
            ' When the base is 60000 or less, the additions boxes are not written, so they keep
            ' their earlier text.
            If LucroPresumido > 60000 Then
                Adicoes = LucroPresumido - 60000
                Me.txtAdicoesCalculos.Text = FormatNumber(Adicoes, 2)
                Adicional = Adicoes * 0.1
                Me.txtAdicional.Text = FormatNumber(Adicional, 2)
            End If
            ' Rounds the sum to two decimals by formatting it to a string and converting it back,
            ' then shows the same figure as due and payable.
            IRAdicional = FormatNumber(ImpostoRenda + Adicional, 2)
            Me.txtIRAdicional.Text = FormatNumber(IRAdicional, 2)
            Me.txtIRDevido.Text = FormatNumber(IRAdicional, 2)
            Me.txtIRaPagar.Text = FormatNumber(IRAdicional, 2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The base is CSLL revenue times PresuncaoCSLL percent, and the amount due is 9% of that base.
    ''' Example: 100,000 at 12 gives a base of 12,000 and 1,080 due.
    ''' </summary>
    Private Sub CalculaImpostoCSLL()
        Dim ContribuicaoSocial As Double

        Try
            'Calculos para o comercio
            ContribuicaoSocial = ReceitaBrutaCSLL * (PresuncaoCSLL / 100)
            Me.txtBaseCalculoCSocial.Text = FormatNumber(ContribuicaoSocial, 2)
            Me.txtContribuicaoSocialDevida.Text = FormatNumber(ContribuicaoSocial * 0.09, 2)
            Me.txtContribuicaoSocialPagar.Text = FormatNumber(ContribuicaoSocial * 0.09, 2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' OLE DB binds the ? markers by position, so the parameters must be added in the order year,
    ''' month-2, month-1, month. For months 1 and 2 the earlier values come out as 0 or below, and
    ''' the year is not moved back.
    ''' </summary>
    Private Sub AdicionaParametrosPeriodo(ByVal Ano As String, ByVal Mes As String)
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("Ano", If(Ano, ""))
        cmd.Parameters.AddWithValue("Mes1", CStr(Mes - 2))
        cmd.Parameters.AddWithValue("Mes2", CStr(Mes - 1))
        cmd.Parameters.AddWithValue("Mes3", If(Mes, ""))
    End Sub

    ''' <summary>
    ''' Runs three aggregate queries over the same three-month window and combines them as M400 plus
    ''' M210 minus A100. Example: 500,000 + 300,000 - 100,000 gives 700,000. If a query fails, the
    ''' error is shown and the fields keep whatever was set before the failure.
    ''' </summary>
    Private Sub CalculaReceitaBruta(ByVal Ano As String, ByVal Mes As String)

        ReceitaBrutaIRPJComercio = 0
        ReceitaBrutaIRPJServico = 0
        ReceitaBrutaCSLL = 0
        ReceitaBrutaTotal = 0

        Try

            DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            ' The query text uses tabs as separators, and NOLOCK reads the table without waiting
            ' on SQL Server locks.
            SQL = "select ValorM210 =  isnull(sum(VL_REC_BRT),0)"
            SQL = SQL & " from" & vbTab & "M210 (NOLOCK) "
            SQL = SQL & " where" & vbTab & "Ano = ?"
            SQL = SQL & " and Mes in (?,?,?)"
            cmd.CommandText = SQL
            AdicionaParametrosPeriodo(Ano, Mes)
            RS = cmd.ExecuteReader()
            ' An aggregate with isnull(sum, 0) returns one row even when nothing matches, so the
            ' field becomes 0 rather than staying unset.
            If RS.Read() Then
                ReceitaBrutaIRPJComercio = Funcoes.MyVal(RS("ValorM210"))
            End If
            RS.Close()

            SQL = "select ValorM400 = isnull(sum(VL_TOT_REC),0)"
            SQL = SQL & " from" & vbTab & "M400  (NOLOCK) "
            SQL = SQL & " where" & vbTab & "Ano = ?"
            SQL = SQL & " and Mes in (?,?,?)"
            cmd.CommandText = SQL
            AdicionaParametrosPeriodo(Ano, Mes)
            RS = cmd.ExecuteReader()
            If RS.Read() Then
                ReceitaBrutaIRPJServico = Funcoes.MyVal(RS("ValorM400"))
            End If
            RS.Close()

            SQL = "select  ValorA100 = isnull(sum(VL_DOC),0)"
            SQL = SQL & " from" & vbTab & "A100 (NOLOCK) "
            SQL = SQL & " where" & vbTab & "Ano = ?"
            SQL = SQL & " and Mes in (?,?,?)"
            cmd.CommandText = SQL
            AdicionaParametrosPeriodo(Ano, Mes)
            RS = cmd.ExecuteReader()
            If RS.Read() Then
                ReceitaBrutaCSLL = Funcoes.MyVal(RS("ValorA100"))
            End If
            RS.Close()

            ReceitaBrutaTotal = ReceitaBrutaIRPJServico + ReceitaBrutaIRPJComercio - ReceitaBrutaCSLL

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Must run after CalculaReceitaBruta, because it places the revenue totals into the text box
    ''' that matches each stored percentage.
    ''' </summary>
    Private Sub BuscaPresuncao()

        Try

            DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select PresuncaoIRPJComercio, PresuncaoIRPJServico, PresuncaoCSLL from TORROREXCaixaEntrada (nolock)"
            SQL = SQL & " where Identificacao = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("Identificacao", If(CaixaEntrada, ""))
            RS = cmd.ExecuteReader()
            ' If the CaixaEntrada has no row, this message is shown through the Catch block, and
            ' the percentages keep their previous values.
            If Not RS.Read() Then
                Throw New Exception("Presunção não selecionada para a Caixa de Entrada!")
            End If

            ' The stored values are compared as text, with a comma as the decimal mark, so "1,6"
            ' selects 1.6. A value matching neither option leaves both boxes and the percentage
            ' unchanged.
            If RS("PresuncaoIRPJComercio") = "1,6" Then
                Me.txtPresuncao16.Text = FormatNumber(ReceitaBrutaTotal, 2)
                PresuncaoIRPJComercio = 1.6
            ElseIf RS("PresuncaoIRPJComercio") = "8" Then
                Me.txtPresuncao8.Text = FormatNumber(ReceitaBrutaTotal, 2)
                PresuncaoIRPJComercio = 8
            End If

            If RS("PresuncaoIRPJServico") = "16" Then
                Me.txtPresuncao160.Text = FormatNumber(ReceitaBrutaTotal, 2)
                PresuncaoIRPJServico = 16
            ElseIf RS("PresuncaoIRPJServico") = "32" Then
                Me.txtPresuncao32.Text = FormatNumber(ReceitaBrutaTotal, 2)
                PresuncaoIRPJServico = 32
            End If

            ' CSLL boxes show ReceitaBrutaCSLL, not the combined total used for the IRPJ boxes.
            If RS("PresuncaoCSLL") = "12" Then
                Me.txtPresuncao12.Text = FormatNumber(ReceitaBrutaCSLL, 2)
                PresuncaoCSLL = 12
            ElseIf RS("PresuncaoCSLL") = "32" Then
                Me.txtPresuncao320.Text = FormatNumber(ReceitaBrutaCSLL, 2)
                PresuncaoCSLL = 32
            End If

            RS.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The order is required: revenue first, then percentages, which need revenue for their boxes,
    ''' then the two calculations, which need both. The year and month are passed as strings.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        CalculaReceitaBruta(dtpCompetencia.Value.Year, dtpCompetencia.Value.Month)
        BuscaPresuncao()
        CalculaImpostoIRPJ()
        CalculaImpostoCSLL()
    End Sub

    ''' <summary>
    ''' Builds a one-row typed table from the current text of every box, so the report prints what
    ''' is on screen, including manual edits.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Try
            Dim ds As DataSet
            Dim dt As Relatorio.ApuracaoIRPJCSLLDataTable = New Relatorio.ApuracaoIRPJCSLLDataTable
            dt.Namespace = "ApuracaoIRPJCSLL"

            Dim lrow As Relatorio.ApuracaoIRPJCSLLRow = dt.NewRow

            lrow.Presuncao16 = Me.txtPresuncao16.Text
            lrow.Presuncao8 = Me.txtPresuncao8.Text
            lrow.Presuncao160 = Me.txtPresuncao160.Text
            lrow.Presuncao32 = Me.txtPresuncao32.Text
            lrow.LucroPresumido = Me.txtLucroPresumido.Text
            lrow.OutrasReceitasGanhosCapital = Me.txtOutrasReceitasGanhosCapital.Text
            lrow.IRSobreGanhoCapital = Me.txtIRSobreGanhoCapital.Text
            lrow.BaseCalculo = Me.txtBaseCalculo.Text
            lrow.ImpostoRenda = Me.txtImpostoRenda.Text
            lrow.AdicoesCalculos = Me.txtAdicoesCalculos.Text
            lrow.AdicoesCalculos = Me.txtAdicoesCalculos.Text
            lrow.Adicional = Me.txtAdicional.Text
            lrow.IRAdicional = Me.txtIRAdicional.Text
            lrow.Rendimento = Me.txtRendimento.Text
            lrow.IRRF = Me.txtIRRF.Text
            lrow.IRDevido = Me.txtIRDevido.Text
            lrow.SaldoCredorPeriodoAnterior = Me.txtSaldoCredorPeriodoAnterior.Text
            lrow.ValorIRCompensado = Me.txtValorIRCompensado.Text
            lrow.IRaPagar = Me.txtIRaPagar.Text
            lrow.SaldoCredorPeriodoSeguinte = Me.txtSaldoCredorPeriodoSeguinte.Text
            lrow.Presuncao12 = Me.txtPresuncao12.Text
            lrow.Presuncao320 = Me.txtPresuncao320.Text
            lrow.BaseCalculoCSocial = Me.txtBaseCalculoCSocial.Text
            lrow.GanhosDevidoCapitais = Me.txtGanhosDevidoCapitais.Text
            lrow.ContribuicaoSocialDevida = Me.txtContribuicaoSocialDevida.Text
            lrow.SaldoCredorPeriodoAnt = Me.txtSaldoCredorPeriodoAnt.Text
            lrow.ValorCSocialRetido = Me.txtValorCSocialRetido.Text
            lrow.ContribuicaoSocialPagar = Me.txtContribuicaoSocialPagar.Text
            lrow.SaldoCredorPeriodoSeguinte2 = Me.txtSaldoCredorPeriodoSeguinte2.Text
            lrow.FatAcumuladoAtePeriodo = Me.txtFatAcumuladoAtePeriodo.Text

            dt.Rows.Add(lrow)
            ds = New DataSet()

            ds.Tables.Add(dt)

            Dim rNota As New rpt_Apuracao_IRPJ_CSLL
            ' Formula fields take Crystal string literals, so the values are wrapped in single
            ' quotes, and apostrophes are removed from the name so they cannot end the literal
            ' early.
            rNota.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & NomeCaixaEntrada.Replace("'", "").Trim & "'"
            rNota.DataDefinition.FormulaFields("CNPJ").Text = "'" & CaixaEntrada & "'"
            ' Competence is printed as a two-digit month and four-digit year.
            rNota.DataDefinition.FormulaFields("Competencia").Text = "'" & Format(dtpCompetencia.Value, "MM/yyyy") & "'"

            rNota.SetDataSource(ds)

            Dim newRpt As New rptViewer
            newRpt.rptDocument = rNota
            ' The viewer opens modally, so this handler waits until the report window closes.
            newRpt.ShowDialog()

        Catch exDb As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & exDb.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the shared connection only if an earlier step left it open; this handler does
            ' not open it itself.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

End Class
