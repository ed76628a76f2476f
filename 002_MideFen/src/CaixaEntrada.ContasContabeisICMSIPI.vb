Imports System.Data.OleDb
Imports RalvaNia.MonitorTORROREX
Imports TORROREXCriptografia

Partial Public Class CaixaEntrada


    ''' <summary>
    ''' Builds one UPDATE for the inbox row whose Identificacao equals CaixaEntrada. It sets the
    ''' account, history and history-complement columns of the one group that Filtro picks, taking
    ''' the values from this object's fields, and appends an entry to LogAlteracao. It returns True
    ''' once the command has run. Any exception shows a message box and returns False. Filtro must
    ''' match one of the literal tags exactly, accent and angle brackets included.
    ''' </summary>
    Public Function AlterarRegistroIcmsIpi(ByVal Filtro As String, ByVal CaixaEntrada As String, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsNomeUsuario As String) As Boolean

        ' False stays the result on every path that does not reach the end of the Try.
        AlterarRegistroIcmsIpi = False

        Try

            ' DB, cmd and SQL are class fields. The connection is opened only if it is closed, and
            ' Finally closes it again whether or not the update succeeds.
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "update TORROREXCaixaEntrada set "

            ' Each branch sets eight columns, four for ICMS and four for IPI, except "<F100>",
            ' which sets only the four ICMS columns. Every fragment ends in a comma because the
            ' LogAlteracao assignment always follows and closes the SET list. When Filtro matches
            ' no tag, no branch runs and the statement updates only LogAlteracao.
            If Filtro = "<Crédito>" Then

                SQL &= "ContaContabilDebitoICMSTotalCreditos = " & Funcoes.aspas(ContaContabilDebitoICMSTotalCreditos) & ","
                SQL &= "ContaContabilCreditoICMSTotalCreditos = " & Funcoes.aspas(ContaContabilCreditoICMSTotalCreditos) & ","
                SQL &= "HistoricoICMSTotalCreditos = " & Funcoes.aspas(HistoricoICMSTotalCreditos) & ","
                SQL &= "ComplementoHistoricoPadraoICMSTotalCreditos = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSTotalCreditos) & ","

                SQL &= "ContaContabilDebitoIPITotalCreditos = " & Funcoes.aspas(ContaContabilDebitoIPITotalCreditos) & ","
                SQL &= "ContaContabilCreditoIPITotalCreditos = " & Funcoes.aspas(ContaContabilCreditoIPITotalCreditos) & ","
                SQL &= "HistoricoIPITotalCreditos = " & Funcoes.aspas(HistoricoIPITotalCreditos) & ","
                SQL &= "ComplementoHistoricoPadraoIPITotalCreditos = " & Funcoes.aspas(ComplementoHistoricoPadraoIPITotalCreditos) & ","

            ElseIf Filtro = "<Débito>" Then

                SQL &= "ContaContabilDebitoICMSTotalDebitos = " & Funcoes.aspas(ContaContabilDebitoICMSTotalDebitos) & ","
                SQL &= "ContaContabilCreditoICMSTotalDebitos = " & Funcoes.aspas(ContaContabilCreditoICMSTotalDebitos) & ","
                SQL &= "HistoricoICMSTotalDebitos = " & Funcoes.aspas(HistoricoICMSTotalDebitos) & ","
                SQL &= "ComplementoHistoricoPadraoICMSTotalDebitos = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSTotalDebitos) & ","

                SQL &= "ContaContabilDebitoIPITotalDebitos = " & Funcoes.aspas(ContaContabilDebitoIPITotalDebitos) & ","
                SQL &= "ContaContabilCreditoIPITotalDebitos = " & Funcoes.aspas(ContaContabilCreditoIPITotalDebitos) & ","
                SQL &= "HistoricoIPITotalDebitos = " & Funcoes.aspas(HistoricoIPITotalDebitos) & ","
                SQL &= "ComplementoHistoricoPadraoIPITotalDebitos = " & Funcoes.aspas(ComplementoHistoricoPadraoIPITotalDebitos) & ","

            ElseIf Filtro = "<Impostos a Recolher>" Then

                SQL &= "ContaContabilDebitoICMSTotalRecolher = " & Funcoes.aspas(ContaContabilDebitoICMSTotalRecolher) & ","
                SQL &= "ContaContabilCreditoICMSTotalRecolher = " & Funcoes.aspas(ContaContabilCreditoICMSTotalRecolher) & ","
                SQL &= "HistoricoICMSTotalRecolher = " & Funcoes.aspas(HistoricoICMSTotalRecolher) & ","
                SQL &= "ComplementoHistoricoPadraoICMSTotalRecolher = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSTotalRecolher) & ","

                SQL &= "ContaContabilDebitoIPITotalRecolher = " & Funcoes.aspas(ContaContabilDebitoIPITotalRecolher) & ","
                SQL &= "ContaContabilCreditoIPITotalRecolher = " & Funcoes.aspas(ContaContabilCreditoIPITotalRecolher) & ","
                SQL &= "HistoricoIPITotalRecolher = " & Funcoes.aspas(HistoricoIPITotalRecolher) & ","
                SQL &= "ComplementoHistoricoPadraoIPITotalRecolher = " & Funcoes.aspas(ComplementoHistoricoPadraoIPITotalRecolher) & ","

            ElseIf Filtro = "<Impostos a Compensar>" Then

                SQL &= "ContaContabilDebitoICMSTotalCompensar = " & Funcoes.aspas(ContaContabilDebitoICMSTotalCompensar) & ","
                SQL &= "ContaContabilCreditoICMSTotalCompensar = " & Funcoes.aspas(ContaContabilCreditoICMSTotalCompensar) & ","
                SQL &= "HistoricoICMSTotalCompensar = " & Funcoes.aspas(HistoricoICMSTotalCompensar) & ","
                SQL &= "ComplementoHistoricoPadraoICMSTotalCompensar = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSTotalCompensar) & ","

                SQL &= "ContaContabilDebitoIPITotalCompensar = " & Funcoes.aspas(ContaContabilDebitoIPITotalCompensar) & ","
                SQL &= "ContaContabilCreditoIPITotalCompensar = " & Funcoes.aspas(ContaContabilCreditoIPITotalCompensar) & ","
                SQL &= "HistoricoIPITotalCompensar = " & Funcoes.aspas(HistoricoIPITotalCompensar) & ","
                SQL &= "ComplementoHistoricoPadraoIPITotalCompensar = " & Funcoes.aspas(ComplementoHistoricoPadraoIPITotalCompensar) & ","

            ElseIf Filtro = "<F100>" Then

                SQL &= "ContaContabilDebitoICMSF100 = " & Funcoes.aspas(ContaContabilDebitoICMSF100) & ","
                SQL &= "ContaContabilCreditoICMSF100 = " & Funcoes.aspas(ContaContabilCreditoICMSF100) & ","
                SQL &= "HistoricoICMSF100 = " & Funcoes.aspas(HistoricoICMSF100) & ","
                SQL &= "ComplementoHistoricoPadraoICMSF100 = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSF100) & ","

            End If

            ' ExceptionMSG holds only the text of the column assignments and is used only to build
            ' the log entry.
            Dim ExceptionMSG As String = "", log As String = ""

            ' The fixed prefix is stripped before LogAlteracao and the WHERE clause are appended,
            ' so the log records just the assignments chosen above. The prefix string here must
            ' stay identical to the one assigned to SQL, or it will not be removed.
            ExceptionMSG = SQL.Replace("update TORROREXCaixaEntrada set ", "")

            ' Login and user name are joined with no separator, so login "ab" and name "Cd" are
            ' logged as "Usuario = abCd,".
            log = ExceptionMSG & _
            "Usuario = " & MySettingsUsuarioLogin & MySettingsNomeUsuario & ","

            ' The timestamp is the local clock to the minute, in year/month/day order, so two
            ' changes within the same minute carry the same stamp.
            log += "DataAlteracao = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd HH:mm"))

            ' The new entry is appended after a "|" separator to the trimmed existing log, and
            ' older entries are kept. isnull turns a NULL log into an empty string, so the first
            ' entry is stored as "|" followed by the entry.
            SQL &= "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + " & Funcoes.aspas(log)

            ' The WHERE matches on Identificacao alone, so every row with that value receives the
            ' same update.
            SQL &= " where Identificacao = " & Funcoes.aspas(CaixaEntrada)


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            AlterarRegistroIcmsIpi = True

        Catch ex As Exception
            Dim msgErro As String
            msgErro = ex.Message
            ' The error is shown to the user and not rethrown, so callers see only the False
            ' result.
            MsgBox(msgErro, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Follows the same pattern as AlterarRegistroIcmsIpi, for the ICMS-ST columns. Each of
    ''' "&lt;Crédito&gt;", "&lt;Débito&gt;", "&lt;Impostos a Recolher&gt;" and "&lt;Impostos a
    ''' Compensar&gt;" sets four columns. There is no "&lt;F100&gt;" branch here, so that tag, like
    ''' any unmatched Filtro, updates only LogAlteracao.
    ''' </summary>
    Public Function AlterarRegistroICMSST(ByVal Filtro As String, ByVal CaixaEntrada As String, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsNomeUsuario As String) As Boolean

        AlterarRegistroICMSST = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "update TORROREXCaixaEntrada set "

            If Filtro = "<Crédito>" Then

                SQL &= "ContaContabilDebitoICMSSTTotalCreditos = " & Funcoes.aspas(ContaContabilDebitoICMSSTTotalCreditos) & ","
                SQL &= "ContaContabilCreditoICMSSTTotalCreditos = " & Funcoes.aspas(ContaContabilCreditoICMSSTTotalCreditos) & ","
                SQL &= "HistoricoICMSSTTotalCreditos = " & Funcoes.aspas(HistoricoICMSSTTotalCreditos) & ","
                SQL &= "ComplementoHistoricoPadraoICMSSTTotalCreditos = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSSTTotalCreditos) & ","

            ElseIf Filtro = "<Débito>" Then

                SQL &= "ContaContabilDebitoICMSSTTotalDebitos = " & Funcoes.aspas(ContaContabilDebitoICMSSTTotalDebitos) & ","
                SQL &= "ContaContabilCreditoICMSSTTotalDebitos = " & Funcoes.aspas(ContaContabilCreditoICMSSTTotalDebitos) & ","
                SQL &= "HistoricoICMSSTTotalDebitos = " & Funcoes.aspas(HistoricoICMSSTTotalDebitos) & ","
                SQL &= "ComplementoHistoricoPadraoICMSSTTotalDebitos = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSSTTotalDebitos) & ","

            ElseIf Filtro = "<Impostos a Recolher>" Then

                SQL &= "ContaContabilDebitoICMSSTTotalRecolher = " & Funcoes.aspas(ContaContabilDebitoICMSSTTotalRecolher) & ","
                SQL &= "ContaContabilCreditoICMSSTTotalRecolher = " & Funcoes.aspas(ContaContabilCreditoICMSSTTotalRecolher) & ","
                SQL &= "HistoricoICMSSTTotalRecolher = " & Funcoes.aspas(HistoricoICMSSTTotalRecolher) & ","
                SQL &= "ComplementoHistoricoPadraoICMSSTTotalRecolher = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSSTTotalRecolher) & ","

            ElseIf Filtro = "<Impostos a Compensar>" Then

                SQL &= "ContaContabilDebitoICMSSTTotalCompensar = " & Funcoes.aspas(ContaContabilDebitoICMSSTTotalCompensar) & ","
                SQL &= "ContaContabilCreditoICMSSTTotalCompensar = " & Funcoes.aspas(ContaContabilCreditoICMSSTTotalCompensar) & ","
                SQL &= "HistoricoICMSSTTotalCompensar = " & Funcoes.aspas(HistoricoICMSSTTotalCompensar) & ","
                SQL &= "ComplementoHistoricoPadraoICMSSTTotalCompensar = " & Funcoes.aspas(ComplementoHistoricoPadraoICMSSTTotalCompensar) & ","

            End If

            Dim ExceptionMSG As String = "", log As String = ""

            ' The log text is taken before LogAlteracao and WHERE are added. This prefix must
            ' match the one assigned at the start of SQL.
            ExceptionMSG = SQL.Replace("update TORROREXCaixaEntrada set ", "")

            log = ExceptionMSG & _
            "Usuario = " & MySettingsUsuarioLogin & MySettingsNomeUsuario & ","

            log += "DataAlteracao = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd HH:mm"))

            SQL &= "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + " & Funcoes.aspas(log)

            SQL &= " where Identificacao = " & Funcoes.aspas(CaixaEntrada)


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            AlterarRegistroICMSST = True

        Catch ex As Exception
            Dim msgErro As String
            msgErro = ex.Message
            MsgBox(msgErro, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

End Class
