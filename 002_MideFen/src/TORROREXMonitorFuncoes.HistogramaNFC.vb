' Loads NFC and SAT report data from SQL stored procedures into DataTables and sets up the grids
' and combo boxes that show such data. Each query routine opens its own OLE DB connection from the
' given connection string. It builds an EXEC text with positional ? parameters, fills the caller's
' DataTable, and closes the connection in Finally. ProcessaHistogramaNFC defines its own fixed
' columns and copies rows by hand, while the other two let a data adapter shape the table. The
' other members are independent helpers: a CST code test, an EAN check-digit calculator, two
' DataGridView formatters and two combo fillers.
Imports System.Data.OleDb

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Fills Tabela with one row per entry returned by PrTORROREXDivergNFC in report mode 4, with
    ''' three identifying columns plus one text column per day of the month (d01 to d31). Tabela
    ''' must not already have these column names, because Columns.Add throws on a duplicate name, so
    ''' a second call on the same table fails before any query runs.
    ''' </summary>
    Public Sub ProcessaHistogramaNFC(ByRef Tabela As DataTable, ByVal CaixaEntrada As String, ByVal MySettingsConnectionStringDB As String, ByVal VisaoTodasCaixasEntrada As Boolean, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsAdminUser As String, ByVal Ano As String, ByVal Mes As String)
        Dim ConexaoComando As New OleDb.OleDbCommand, Linha As DataRow
        Dim Conexao As New OleDb.OleDbConnection, Query As String
        Dim ConexaoLeitor As OleDb.OleDbDataReader
        Conexao.ConnectionString = MySettingsConnectionStringDB
        ConexaoComando.Connection = Conexao
        ' A CommandTimeout of 0 lets the procedure run with no time limit, so a slow monthly
        ' report is not cut off.
        ConexaoComando.CommandTimeout = 0
        ' Columns are added without a type, so they hold strings; the day values are converted
        ' with ToString below to match.
        Tabela.Columns.Add("CaixaEntrada")
        Tabela.Columns.Add("Nome")
        Tabela.Columns.Add("Serie")
        Tabela.Columns.Add("d01") 'Dia 1
        Tabela.Columns.Add("d02") 'Dia 2
        Tabela.Columns.Add("d03") 'Dia 3
        Tabela.Columns.Add("d04") 'Dia 4
        Tabela.Columns.Add("d05") 'Dia 5
        Tabela.Columns.Add("d06") 'Dia 6
        Tabela.Columns.Add("d07") 'Dia 7
        Tabela.Columns.Add("d08") 'Dia 8
        Tabela.Columns.Add("d09") 'Dia 9
        Tabela.Columns.Add("d10") 'Dia 10
        Tabela.Columns.Add("d11") 'Dia 11
        Tabela.Columns.Add("d12") 'Dia 12
        Tabela.Columns.Add("d13") 'Dia 13
        Tabela.Columns.Add("d14") 'Dia 14
        Tabela.Columns.Add("d15") 'Dia 15
        Tabela.Columns.Add("d16") 'Dia 16
        Tabela.Columns.Add("d17") 'Dia 17
        Tabela.Columns.Add("d18") 'Dia 18
        Tabela.Columns.Add("d19") 'Dia 19
        Tabela.Columns.Add("d20") 'Dia 20
        Tabela.Columns.Add("d21") 'Dia 21
        Tabela.Columns.Add("d22") 'Dia 22
        Tabela.Columns.Add("d23") 'Dia 23
        Tabela.Columns.Add("d24") 'Dia 24
        Tabela.Columns.Add("d25") 'Dia 25
        Tabela.Columns.Add("d26") 'Dia 26
        Tabela.Columns.Add("d27") 'Dia 27
        Tabela.Columns.Add("d28") 'Dia 28
        Tabela.Columns.Add("d29") 'Dia 29
        Tabela.Columns.Add("d30") 'Dia 30
        Tabela.Columns.Add("d31") 'Dia 31
        'Fim Criar Colunas Tabela
        Try
            ' The connection is always new here, so this test only guards the Open; Finally closes
            ' it whether or not the query succeeds.
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            'Montando a Query ********************************************
            Query = "exec PrTORROREXDivergNFC "
            ' The report type is written as a literal in the text; only the caller-supplied values
            ' go through parameters.
            Query = Query & " @TipoRelatorio = '4',"
            Query = Query & " @Ano = ?,"
            ' OLE DB binds ? markers by position, not by name, so each AddWithValue must follow
            ' the order of the ? markers in Query. A Nothing year or month is sent as an empty
            ' string rather than left unbound.
            ConexaoComando.Parameters.AddWithValue("@Ano", If(Ano, ""))
            Query = Query & " @Mes = ?"
            ConexaoComando.Parameters.AddWithValue("@Mes", If(Mes, ""))
            ' In the all-inboxes view the inbox filter is forced to NULL, and the user filter is
            ' added only for non-admin logins. Otherwise only the given inbox is requested.
            If VisaoTodasCaixasEntrada Then
                Query = Query & ", @CaixaEntrada = NULL"
                ' A login of ADMSIS (case-insensitive, trimmed) or an admin flag of "S" skips the
                ' @usuario filter and sees every inbox. Both settings must be non-Nothing, since
                ' Trim is called on them unguarded.
                If (Not ((UCase(MySettingsUsuarioLogin.Trim.ToUpper) = "ADMSIS") Or (MySettingsAdminUser.Trim = "S"))) Then
                    Query = Query & ", @usuario = ?"
                    ConexaoComando.Parameters.AddWithValue("@usuario", MySettingsUsuarioLogin.Trim.ToUpper)
                End If
            Else
                ' Here the inbox is the third positional parameter, after @Ano and @Mes. A Nothing
                ' inbox is sent as an empty string.
                Query = Query & ", @CaixaEntrada = ?"
                ConexaoComando.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            End If
            ConexaoComando.CommandText = Query
            '****************************************************************
            'Abre o Dataset - Muito cuidado aqui!
            ConexaoLeitor = ConexaoComando.ExecuteReader()
            ' Rows are copied field by field instead of with Fill, so the reader's column names d1
            ' to d31 can be renamed to the zero-padded d01 to d31 columns built above.
            While ConexaoLeitor.Read()
                Linha = Tabela.NewRow()
                ' These three fields are assigned as the reader returns them, so a database NULL
                ' arrives as DBNull in the row.
                Linha("CaixaEntrada") = ConexaoLeitor("CaixaEntrada")
                Linha("Nome") = ConexaoLeitor("Nome")
                Linha("Serie") = ConexaoLeitor("Serie")
                ' ToString turns a DBNull day into an empty string and Trim removes padding. For
                ' example, a reader value of " 3 " in d1 is stored as "3" in d01.
                Linha("d01") = ConexaoLeitor("d1").ToString.Trim
                Linha("d02") = ConexaoLeitor("d2").ToString.Trim
                Linha("d03") = ConexaoLeitor("d3").ToString.Trim
                Linha("d04") = ConexaoLeitor("d4").ToString.Trim
                Linha("d05") = ConexaoLeitor("d5").ToString.Trim
                Linha("d06") = ConexaoLeitor("d6").ToString.Trim
                Linha("d07") = ConexaoLeitor("d7").ToString.Trim
                Linha("d08") = ConexaoLeitor("d8").ToString.Trim
                Linha("d09") = ConexaoLeitor("d9").ToString.Trim
                Linha("d10") = ConexaoLeitor("d10").ToString.Trim
                Linha("d11") = ConexaoLeitor("d11").ToString.Trim
                Linha("d12") = ConexaoLeitor("d12").ToString.Trim
                Linha("d13") = ConexaoLeitor("d13").ToString.Trim
                Linha("d14") = ConexaoLeitor("d14").ToString.Trim
                Linha("d15") = ConexaoLeitor("d15").ToString.Trim
                Linha("d16") = ConexaoLeitor("d16").ToString.Trim
                Linha("d17") = ConexaoLeitor("d17").ToString.Trim
                Linha("d18") = ConexaoLeitor("d18").ToString.Trim
                Linha("d19") = ConexaoLeitor("d19").ToString.Trim
                Linha("d20") = ConexaoLeitor("d20").ToString.Trim
                Linha("d21") = ConexaoLeitor("d21").ToString.Trim
                Linha("d22") = ConexaoLeitor("d22").ToString.Trim
                Linha("d23") = ConexaoLeitor("d23").ToString.Trim
                Linha("d24") = ConexaoLeitor("d24").ToString.Trim
                Linha("d25") = ConexaoLeitor("d25").ToString.Trim
                Linha("d26") = ConexaoLeitor("d26").ToString.Trim
                Linha("d27") = ConexaoLeitor("d27").ToString.Trim
                Linha("d28") = ConexaoLeitor("d28").ToString.Trim
                Linha("d29") = ConexaoLeitor("d29").ToString.Trim
                Linha("d30") = ConexaoLeitor("d30").ToString.Trim
                Linha("d31") = ConexaoLeitor("d31").ToString.Trim
                Tabela.Rows.Add(Linha)
            End While
            ' The reader is closed only on success; if an exception escapes the loop, closing the
            ' connection in Finally still releases it.
            ConexaoLeitor.Close()
        Catch ex As OleDbException
            ' Both handlers rethrow a plain Exception carrying only the message, so callers cannot
            ' catch OleDbException from this method and the original stack trace is not kept.
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills Tabela from PrRFDSATMapa for one SAT serial number, date range and inbox. The data
    ''' adapter creates whatever columns the result set has, so the shape of Tabela follows the
    ''' procedure's output.
    ''' </summary>
    Public Sub ExibicaoMapaSATDia(ByRef Tabela As DataTable, ByVal CaixaEntrada As String, ByVal NSerieSAT As String, ByVal MySettingsConnectionStringDB As String, ByVal DataInicial As String, ByVal DataFinal As String, ByVal Funcao As String)
        Dim ConexaoComando As New OleDb.OleDbCommand
        Dim Conexao As New OleDb.OleDbConnection, Query As String
        Dim adpt As New OleDb.OleDbDataAdapter
        Conexao.ConnectionString = MySettingsConnectionStringDB
        ConexaoComando.Connection = Conexao
        Try
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            'Montando a Query ***********************************************
            Query = "exec PrRFDSATMapa "
            ' @Funcao is always sent as the literal 'S'.
            Query = Query & "@Funcao = 'S',"
            Query += "@NserieSAT = ?,"
            ' This is the first positional ? and must stay first among the AddWithValue calls. A
            ' Nothing serial is sent as an empty string.
            ConexaoComando.Parameters.AddWithValue("@NserieSAT", If(NSerieSAT, ""))
            ' The dates are not parameters: SQLDate's result is concatenated straight into the
            ' command text, so nothing is added to Parameters for them and the ? order is
            ' unaffected.
            Query = Query & "@DataInicial = " & SQLDate(DataInicial, "S", "date") & ","
            Query = Query & "@DataFinal = " & SQLDate(DataFinal, "S", "date") & ","
            Query += "@CaixaEntrada = ?"
            ' The second ? matches this second AddWithValue; reordering either the text or these
            ' calls would swap serial and inbox.
            ConexaoComando.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ConexaoComando.CommandText = Query
            'Abre o Adapter
            adpt.SelectCommand = ConexaoComando
            ' Because the connection was opened above, Fill leaves it open and Finally closes it.
            ' Fill appends to any rows already in Tabela.
            adpt.Fill(Tabela)
        Catch ex As OleDbException
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Fills Tabela from PrTORROREXDivergNFC in report mode 5 for one inbox, date range and NFC
    ''' series. The adapter shapes the table from the result set, as in ExibicaoMapaSATDia.
    ''' </summary>
    Public Sub ExibicaoNFCDia(ByRef Tabela As DataTable, ByVal CaixaEntrada As String, ByVal Serie As String, ByVal MySettingsConnectionStringDB As String, ByVal DataInicial As String, ByVal DataFinal As String, ByVal Funcao As String)
        Dim ConexaoComando As New OleDb.OleDbCommand
        Dim Conexao As New OleDb.OleDbConnection, Query As String
        Dim adpt As New OleDb.OleDbDataAdapter
        Conexao.ConnectionString = MySettingsConnectionStringDB
        ConexaoComando.Connection = Conexao
        Try
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            'Montando a Query ***********************************************
            Query = "exec PrTORROREXDivergNFC "
            Query = Query & " @TipoRelatorio = '5',"
            Query += " @CaixaEntrada = ?,"
            ' The inbox is the first positional ? and the series the second; the two dates between
            ' them are inlined text and take no parameter slot.
            ConexaoComando.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ' The start date is sent as @DataInicio, while the SAT map routine above uses
            ' @DataInicial; each name must match its own procedure.
            Query = Query & " @DataInicio = " & SQLDate(DataInicial, "S", "date") & ","
            Query = Query & " @DataFinal = " & SQLDate(DataFinal, "S", "date") & ","
            Query += " @SerieNFC = ?"
            ConexaoComando.Parameters.AddWithValue("@SerieNFC", If(Serie, ""))
            ConexaoComando.CommandText = Query
            'Abre o Adapter
            adpt.SelectCommand = ConexaoComando
            ' Fill appends to existing rows; the caller must clear Tabela first to get only this
            ' query's result.
            adpt.Fill(Tabela)
        Catch ex As OleDbException
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when CST exactly equals one of the ten three-digit codes listed; any other
    ''' value, including Nothing, an empty string or a code with spaces, gives False. For example
    ''' "102" is True and " 102" is False, since no trimming is done.
    ''' </summary>
    Public Function EhSimplesNacional(ByVal CST As String) As Boolean
        EhSimplesNacional = True
        If CST <> "101" _
        And CST <> "102" _
        And CST <> "103" _
        And CST <> "201" _
        And CST <> "202" _
        And CST <> "203" _
        And CST <> "300" _
        And CST <> "400" _
        And CST <> "500" _
        And CST <> "900" _
        Then
            EhSimplesNacional = False
        End If
    End Function
    ''' <summary>
    ''' Computes the check digit for an EAN/UPC code from all but its last character, returning one
    ''' digit as text or "X" when the input is rejected. The last character is dropped, not read, so
    ''' the caller compares the result with it to validate a code.
    ''' </summary>
    Public Function CalculaDigitoEAN(ByVal EAN As String) As String
        'Retorna X para erro
        If Val(EAN) = 0 OrElse (EAN.Trim.Length < 8) Then
            ' Rejects codes that are zero, Nothing-like or shorter than 8 characters.
            Return "X"
        End If
        ' Rejects codes whose numeric value prints with more than 14 characters.
        If Val(EAN).ToString.Trim.Length > 14 Then
            Return "X"
        End If
        'Rotina para calculo do digito EAN que é o ultimo digito da codificacao EAN
        Dim EANSemDigito As String = Mid(EAN.Trim, 1, EAN.Trim.Length - 1)
        Dim kx As Integer, tmEAN As Integer, soma As Long, multip As Integer
        'Confrimar se todos os itens são numericos
        If Not IsNumeric(EAN) Then
            Return "X"
        End If
        ' tmEAN counts the digits without the check digit, so accepted full lengths are 8, 11, 12,
        ' 13 and 14 characters.
        tmEAN = EANSemDigito.Length
        'tamanho dos EANS apenas são de 7,10,11,12,13 (EAN13 até UPC7)
        If tmEAN <> 7 And tmEAN <> 10 And tmEAN <> 11 And tmEAN <> 12 And tmEAN <> 13 Then
            Return "X"
        End If
        soma = 0
        ' Weights start at 3 on the rightmost digit next to the check digit and alternate 3, 1, 3
        ' toward the left, so the same rule serves every accepted length.
        multip = 3 '3,1 e acarretando sucessivamente ate o 1. Multip eh que amarra isso na sequencia
        ' Walks the payload from right to left so the weight sequence is tied to the end of the
        ' code, not its start.
        For kx = tmEAN To 1 Step -1
            soma = soma + Val(Mid(EANSemDigito, kx, 1)) * multip
            If multip = 3 Then
                multip = 1
            Else
                multip = 3
            End If
        Next kx
        ' Finds the amount needed to reach the next multiple of 10. With "12345670", the payload
        ' "1234567" weighs 7x3+6+5x3+4+3x3+2+1x3 = 60; the fraction 6.0-6 is 0, giving 10 Mod 10 =
        ' 0. A sum of 57 gives fraction 0.7, then (1-0.7)x10 = 3. The Mod turns an exact multiple
        ' of 10 into 0 instead of 10. The Double result is stored back into the Long soma, which
        ' rounds away floating-point residue such as 2.9999.
        soma = ((1 - (((soma / 10) - (soma \ 10)))) * 10) Mod 10
        Return soma.ToString
    End Function
    ''' <summary>
    ''' Sets captions, alignment and behaviour for a timeline grid whose columns must be named
    ''' Esquerda, Data and Direita. A missing name returns no column and the first property access
    ''' on it fails.
    ''' </summary>
    Public Sub FormataDataGridTimeLine(ByRef DataGridTimeLine As DataGridView)
        DataGridTimeLine.Columns("Esquerda").HeaderText = "Atividade"
        DataGridTimeLine.Columns("Esquerda").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridTimeLine.Columns("Esquerda").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridTimeLine.Columns("Data").HeaderText = "Data e Hora"
        DataGridTimeLine.Columns("Data").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridTimeLine.Columns("Data").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridTimeLine.Columns("Direita").HeaderText = "Atividade"
        DataGridTimeLine.Columns("Direita").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridTimeLine.Columns("Direita").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        'Comum a todos
        DataGridTimeLine.DefaultCellStyle.NullValue = ""
        ' Every column is made non-sortable, which keeps the timeline rows in the order they were
        ' loaded, and is set to Fill so the columns share the grid width.
        For Larguras As Integer = 0 To DataGridTimeLine.ColumnCount - 1
            DataGridTimeLine.Columns(Larguras).SortMode = DataGridViewColumnSortMode.NotSortable
            If Larguras = DataGridTimeLine.ColumnCount - 1 Then
                DataGridTimeLine.Columns(Larguras).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                DataGridTimeLine.Columns(Larguras).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        Next
        DataGridTimeLine.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridTimeLine.AllowUserToAddRows = False
        DataGridTimeLine.AllowUserToDeleteRows = False
        DataGridTimeLine.AllowUserToResizeColumns = True
        DataGridTimeLine.AllowUserToResizeRows = False
        Dim newCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle()
        ' Alternating rows get a light blue background so the read-only rows are easier to follow.
        newCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridTimeLine.AlternatingRowsDefaultCellStyle = newCellStyle
        DataGridTimeLine.MultiSelect = True
        DataGridTimeLine.ReadOnly = True
        DataGridTimeLine.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridTimeLine.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Sets captions and alignment for an event grid. Every column named outside the two Contains
    ''' checks must exist, or the first access on the missing column fails.
    ''' </summary>
    Public Sub FormataDataGridEventos(ByRef DataGridEventos As DataGridView)
        DataGridEventos.Columns("tpEvento").HeaderText = "Tipo"
        DataGridEventos.Columns("tpEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("tpEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("nSeqEvento").HeaderText = "Seq. Evento"
        DataGridEventos.Columns("nSeqEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("nSeqEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("CNPJCPFAutorEvento").HeaderText = "Autor do Evento"
        DataGridEventos.Columns("CNPJCPFAutorEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("CNPJCPFAutorEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("verEvento").HeaderText = "Versão"
        DataGridEventos.Columns("verEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("verEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("descEvento").HeaderText = "Descrição do Evento"
        DataGridEventos.Columns("descEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("descEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("xCorrecao").HeaderText = "Texto Correção"
        DataGridEventos.Columns("xCorrecao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("xCorrecao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("xJust").HeaderText = "Texto Justificativa"
        DataGridEventos.Columns("xJust").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("xJust").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("DataEvento").HeaderText = "Data do Evento"
        DataGridEventos.Columns("DataEvento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("DataEvento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("AmbienteSubmetido").HeaderText = "Ambiente"
        DataGridEventos.Columns("AmbienteSubmetido").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("AmbienteSubmetido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("DataHoraEnvio").HeaderText = "Data/Hora do Envio"
        DataGridEventos.Columns("DataHoraEnvio").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("DataHoraEnvio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("VersaoAplicProcesamento").HeaderText = "Versao Aplic"
        DataGridEventos.Columns("VersaoAplicProcesamento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("VersaoAplicProcesamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("DataHoraRecibo").HeaderText = "Data/Hora do Processamento"
        DataGridEventos.Columns("DataHoraRecibo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("DataHoraRecibo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("ProtocoloSefaz").HeaderText = "Protocolo Sefaz"
        DataGridEventos.Columns("ProtocoloSefaz").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("ProtocoloSefaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("CodigoResposta").HeaderText = "Codigo de Resposta"
        DataGridEventos.Columns("CodigoResposta").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("CodigoResposta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("MensagemResposta").HeaderText = "Mensagem Resposta da SEFAZ"
        DataGridEventos.Columns("MensagemResposta").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("MensagemResposta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("CNPJCPFDest").HeaderText = "CNPJ/CPF Destinatário"
        DataGridEventos.Columns("CNPJCPFDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("CNPJCPFDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridEventos.Columns("EmailDest").HeaderText = "Email Destinatário"
        DataGridEventos.Columns("EmailDest").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridEventos.Columns("EmailDest").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' JustificativaUsuario is optional and is formatted only when the bound data includes it.
        If DataGridEventos.Columns.Contains("JustificativaUsuario") Then
            DataGridEventos.Columns("JustificativaUsuario").HeaderText = "Justificativa Usuário"
            DataGridEventos.Columns("JustificativaUsuario").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("JustificativaUsuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
        ' Only Insucesso_dhTentativaEntrega is tested; when it exists, the other three Insucesso_
        ' columns are assumed present too and are accessed without their own check.
        If DataGridEventos.Columns.Contains("Insucesso_dhTentativaEntrega") Then
            DataGridEventos.Columns("Insucesso_dhTentativaEntrega").HeaderText = "Data e hora da tentativa de entrega"
            DataGridEventos.Columns("Insucesso_dhTentativaEntrega").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_dhTentativaEntrega").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_nTentativa").HeaderText = "Número da tentativa de entrega"
            DataGridEventos.Columns("Insucesso_nTentativa").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_nTentativa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_tpMotivo").HeaderText = "Motivo do insucesso"
            DataGridEventos.Columns("Insucesso_tpMotivo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_tpMotivo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_xJustMotivo").HeaderText = "Justificativa do motivo do insucesso"
            DataGridEventos.Columns("Insucesso_xJustMotivo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridEventos.Columns("Insucesso_xJustMotivo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If
        ' These columns stay bound but hidden; EventoXML must exist even though it gets no caption
        ' above.
        DataGridEventos.Columns("verEvento").Visible = False
        DataGridEventos.Columns("AmbienteSubmetido").Visible = False
        DataGridEventos.Columns("VersaoAplicProcesamento").Visible = False
        DataGridEventos.Columns("EventoXML").Visible = False
        'Comum a todos
        DataGridEventos.DefaultCellStyle.NullValue = ""
        ' Unlike the timeline grid, these columns size to their displayed cells, so wide texts
        ' widen the grid instead of sharing a fixed width, and sorting stays enabled.
        For Larguras As Integer = 0 To DataGridEventos.ColumnCount - 1
            If Larguras = DataGridEventos.ColumnCount - 1 Then
                DataGridEventos.Columns(Larguras).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridEventos.Columns(Larguras).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next
        DataGridEventos.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridEventos.AllowUserToAddRows = False
        DataGridEventos.AllowUserToDeleteRows = False
        DataGridEventos.AllowUserToResizeColumns = True
        DataGridEventos.AllowUserToResizeRows = False
        Dim newCellStyle As DataGridViewCellStyle = New DataGridViewCellStyle()
        newCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridEventos.AlternatingRowsDefaultCellStyle = newCellStyle
        DataGridEventos.MultiSelect = True
        DataGridEventos.ReadOnly = True
        DataGridEventos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridEventos.RowHeadersVisible = False
    End Sub
    ''' <summary>
    ''' Fills combo with four labelled purpose codes "1" to "4" through ComboItem and returns True
    ''' once bound. An exception from ComboItem propagates, so the initial False is never what a
    ''' caller receives.
    ''' </summary>
    Public Function CriaComboFinalidadeNFE(ByRef combo As ComboBox) As Boolean
        Dim ComboItem As New ComboItem
        CriaComboFinalidadeNFE = False
        ComboItem.add("Normal", "1")
        ComboItem.add("Complementar", "2")
        ComboItem.add("Ajuste", "3")
        ComboItem.add("Normal Sem Calc.Autom.", "4")
        ComboItem.Bind(combo)
        CriaComboFinalidadeNFE = True
    End Function
    ''' <summary>
    ''' Fills combo with eight document models whose values are two-digit strings. Keeping them as
    ''' text preserves the leading zero, so "01" and "06" are not reduced to 1 and 6. Returns True
    ''' once bound.
    ''' </summary>
    Public Function CriaComboModeloDocumento(ByRef combo As ComboBox) As Boolean
        Dim ComboItem As New ComboItem
        CriaComboModeloDocumento = False
        ComboItem.add("Nota Fiscal (mod. 01)", "01")
        ComboItem.add("NF/Cta. Energ. Eletr. (mod. 06)", "06")
        ComboItem.add("NF Serv. Transp. (mod. 07)", "07")
        ComboItem.add("CTRC (mod. 08)", "08")
        ComboItem.add("NF Serv. Comunic. (mod. 21)", "21")
        ComboItem.add("NF Serv. Telecom. (mod. 22)", "22")
        ComboItem.add("NF/Cta. Gás (mod. 28)", "28")
        ComboItem.add("NF/Cta. Água (mod. 29)", "29")
        ComboItem.Bind(combo)
        CriaComboModeloDocumento = True
    End Function

End Class
