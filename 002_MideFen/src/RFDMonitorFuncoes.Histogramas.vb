' Fills a caller-supplied DataTable with one row per box returned by a stored procedure. Each row
' holds identifying columns, an ATIVA or DESATIVADA status and 31 day columns, d01 to d31. Each
' public method adds its own columns, opens its own OleDb connection and builds an EXEC statement
' as text. The values in that statement travel as positional '?' parameters created by
' ParametroTextoHistograma, and every reader row is then copied into the table. The methods differ
' in which procedure they call and in how the login and admin settings decide whether @usuario,
' @ListaCaixaEntrada or a single-box filter is sent. Errors are rethrown as plain Exceptions, and
' the Finally block closes the connection on success and on failure.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports System.IO.Path
Imports System.IO.File
Imports System.Net.Mail
Imports System.IO.Directory
Imports RestSharp
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Ionic.Utils.Zip


Partial Public Class TORROREXMonitorFuncoes


    ''' <summary>
    ''' Tabela must not already hold any of these column names, because Columns.Add throws on a
    ''' duplicate name, so a second call on the same table fails before any query runs. When
    ''' VisaoTodasCaixasEntrada is False, only the box in Identificacao is requested. When it is
    ''' True, every box is requested, and the login and admin flag decide whether the result is
    ''' narrowed by user.
    ''' </summary>
    Public Sub ProcessaHistogramaECF(ByRef Tabela As DataTable, ByVal Identificacao As String, ByVal MySettingsConnectionStringDB As String, ByVal VisaoTodasCaixasEntrada As Boolean, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsAdminUser As String, ByVal Competencia As String, ByVal Funcao As String, ByVal IncluirDesativadas As Boolean)

        Dim Conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conn.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = Conn

        ' Columns.Add with only a name creates String columns, so every copied value is stored as
        ' text.
        Tabela.Columns.Add("Identificacao")
        Tabela.Columns.Add("Nome")
        Tabela.Columns.Add("NroFabricacao")
        Tabela.Columns.Add("CodigoLocal")
        Tabela.Columns.Add("Status")
        ' The table uses zero-padded names d01 to d31, while the reader exposes d1 to d31; the
        ' loop below maps one to the other. All 31 columns are created for every month.
        Tabela.Columns.Add("d01")
        Tabela.Columns.Add("d02")
        Tabela.Columns.Add("d03")
        Tabela.Columns.Add("d04")
        Tabela.Columns.Add("d05")
        Tabela.Columns.Add("d06")
        Tabela.Columns.Add("d07")
        Tabela.Columns.Add("d08")
        Tabela.Columns.Add("d09")
        Tabela.Columns.Add("d10")
        Tabela.Columns.Add("d11")
        Tabela.Columns.Add("d12")
        Tabela.Columns.Add("d13")
        Tabela.Columns.Add("d14")
        Tabela.Columns.Add("d15")
        Tabela.Columns.Add("d16")
        Tabela.Columns.Add("d17")
        Tabela.Columns.Add("d18")
        Tabela.Columns.Add("d19")
        Tabela.Columns.Add("d20")
        Tabela.Columns.Add("d21")
        Tabela.Columns.Add("d22")
        Tabela.Columns.Add("d23")
        Tabela.Columns.Add("d24")
        Tabela.Columns.Add("d25")
        Tabela.Columns.Add("d26")
        Tabela.Columns.Add("d27")
        Tabela.Columns.Add("d28")
        Tabela.Columns.Add("d29")
        Tabela.Columns.Add("d30")
        Tabela.Columns.Add("d31")

        Dim Linha As DataRow
        Dim RS As OleDbDataReader

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            Dim comm As String = ""

            ' The SQL is built as text with '?' placeholders. OleDb binds parameters by position,
            ' so each ParametroTextoHistograma call must happen in the same order as its '?'
            ' appears in the string.
            comm = "exec RFDCen04New "

            ' CDate parses Competencia using the current culture, and Format rewrites it as
            ' yyyy/MM/dd, so the procedure receives one fixed layout. Text that cannot be parsed
            ' raises an exception, which the Catch rethrows. The trailing comma separates this
            ' clause from @Funcao, which has no leading comma.
            comm = comm & "@Competencia = " & ParametroTextoHistograma(cmd, Format(CDate(Competencia), "yyyy/MM/dd")) & ","
            comm = comm & "@Funcao = " & ParametroTextoHistograma(cmd, Funcao)

            If VisaoTodasCaixasEntrada Then
                ' NULL is written straight into the SQL, so no '?' and no parameter are added for
                ' it.
                comm = comm & ", @Identificacao = NULL"

                ' @usuario is added only for logins other than USRX01 whose admin flag is not 'S'.
                ' Exempt users send no @usuario at all. The login is trimmed and upper-cased both
                ' for the comparison and for the value sent.
                If Not (UCase(MySettingsUsuarioLogin.Trim.ToUpper) = "USRX01") And Not MySettingsAdminUser.Trim = "S" Then
                    comm = comm & ", @usuario = " & ParametroTextoHistograma(cmd, MySettingsUsuarioLogin.Trim.ToUpper)
                End If
            Else
                comm = comm & ", @Identificacao = " & ParametroTextoHistograma(cmd, Identificacao)
            End If

            ' The Boolean is sent as the text 'S' or 'N', since every parameter goes as VarChar.
            comm = comm & ", @IncluirDesativadas = " & ParametroTextoHistograma(cmd, IIf(IncluirDesativadas, "S", "N"))

            cmd.CommandText = comm

            RS = cmd.ExecuteReader
            While RS.Read
                Linha = Tabela.NewRow()

                Linha("Identificacao") = RS("Identificacao")
                Linha("Nome") = RS("Nome")
                Linha("NroFabricacao") = RS("NroFabricacao")
                Linha("CodigoLocal") = RS("CodigoLocal")
                ' Any Status value other than 'S' is shown as DESATIVADA.
                Linha("Status") = IIf(RS("Status") = "S", "ATIVA", "DESATIVADA")

                ' ToString turns a DBNull day value into an empty string, and Trim removes
                ' padding, so empty days appear as '' rather than DBNull.
                Linha("d01") = RS("d1").ToString.Trim
                Linha("d02") = RS("d2").ToString.Trim
                Linha("d03") = RS("d3").ToString.Trim
                Linha("d04") = RS("d4").ToString.Trim
                Linha("d05") = RS("d5").ToString.Trim
                Linha("d06") = RS("d6").ToString.Trim
                Linha("d07") = RS("d7").ToString.Trim
                Linha("d08") = RS("d8").ToString.Trim
                Linha("d09") = RS("d9").ToString.Trim
                Linha("d10") = RS("d10").ToString.Trim
                Linha("d11") = RS("d11").ToString.Trim
                Linha("d12") = RS("d12").ToString.Trim
                Linha("d13") = RS("d13").ToString.Trim
                Linha("d14") = RS("d14").ToString.Trim
                Linha("d15") = RS("d15").ToString.Trim
                Linha("d16") = RS("d16").ToString.Trim
                Linha("d17") = RS("d17").ToString.Trim
                Linha("d18") = RS("d18").ToString.Trim
                Linha("d19") = RS("d19").ToString.Trim
                Linha("d20") = RS("d20").ToString.Trim
                Linha("d21") = RS("d21").ToString.Trim
                Linha("d22") = RS("d22").ToString.Trim
                Linha("d23") = RS("d23").ToString.Trim
                Linha("d24") = RS("d24").ToString.Trim
                Linha("d25") = RS("d25").ToString.Trim
                Linha("d26") = RS("d26").ToString.Trim
                Linha("d27") = RS("d27").ToString.Trim
                Linha("d28") = RS("d28").ToString.Trim
                Linha("d29") = RS("d29").ToString.Trim
                Linha("d30") = RS("d30").ToString.Trim
                Linha("d31") = RS("d31").ToString.Trim

                Tabela.Rows.Add(Linha)
            End While

            ' The reader is closed on the success path before Finally closes the connection.
            RS.Close()

        Catch ex As OleDbException
            ' Both Catch blocks wrap only the message in a new Exception, so callers see a plain
            ' Exception without the original OleDb type or its stack.
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            ' A connection that never opened stays Closed and is skipped here.
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' This method calls the same procedure and fills the same columns as ProcessaHistogramaECF. It
    ''' differs only in how the all-boxes view is narrowed: by admin level plus a restricted box
    ''' list instead of by login.
    ''' </summary>
    Public Sub ProcessaHistogramaECF2(ByRef Tabela As DataTable, ByVal Identificacao As String, ByVal MySettingsConnectionStringDB As String, ByVal VisaoTodasCaixasEntrada As Boolean, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String, ByVal Competencia As String, ByVal Funcao As String, ByVal IncluirDesativadas As Boolean)

        Dim Conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conn.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = Conn

        Tabela.Columns.Add("Identificacao")
        Tabela.Columns.Add("Nome")
        Tabela.Columns.Add("NroFabricacao")
        Tabela.Columns.Add("CodigoLocal")
        Tabela.Columns.Add("Status")
        Tabela.Columns.Add("d01")
        Tabela.Columns.Add("d02")
        Tabela.Columns.Add("d03")
        Tabela.Columns.Add("d04")
        Tabela.Columns.Add("d05")
        Tabela.Columns.Add("d06")
        Tabela.Columns.Add("d07")
        Tabela.Columns.Add("d08")
        Tabela.Columns.Add("d09")
        Tabela.Columns.Add("d10")
        Tabela.Columns.Add("d11")
        Tabela.Columns.Add("d12")
        Tabela.Columns.Add("d13")
        Tabela.Columns.Add("d14")
        Tabela.Columns.Add("d15")
        Tabela.Columns.Add("d16")
        Tabela.Columns.Add("d17")
        Tabela.Columns.Add("d18")
        Tabela.Columns.Add("d19")
        Tabela.Columns.Add("d20")
        Tabela.Columns.Add("d21")
        Tabela.Columns.Add("d22")
        Tabela.Columns.Add("d23")
        Tabela.Columns.Add("d24")
        Tabela.Columns.Add("d25")
        Tabela.Columns.Add("d26")
        Tabela.Columns.Add("d27")
        Tabela.Columns.Add("d28")
        Tabela.Columns.Add("d29")
        Tabela.Columns.Add("d30")
        Tabela.Columns.Add("d31")

        Dim Linha As DataRow
        Dim RS As OleDbDataReader

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            Dim comm As String = ""

            comm = "exec RFDCen04New "

            comm = comm & "@Competencia = " & ParametroTextoHistograma(cmd, Format(CDate(Competencia), "yyyy/MM/dd")) & ","
            comm = comm & "@Funcao = " & ParametroTextoHistograma(cmd, Funcao)

            If VisaoTodasCaixasEntrada Then

                comm = comm & ", @Identificacao = NULL"

                ' Val reads the leading number of the admin flag, so an empty or non-numeric flag
                ' gives 0 and never passes. Only logins other than USRX01 with level 6 or above
                ' enter this branch. They send an explicit @usuario = NULL plus a box list, while
                ' all other users in the all-boxes view send neither.
                If Not (UCase(MySettingsUsuarioLogin.Trim.ToUpper) = "USRX01") And Val(MySettingsAdminUser.Trim) >= 6 Then

                    comm = comm & ", @usuario = NULL"

                    ' The restricted list changes from a comma-separated, quoted form to
                    ' pipe-separated text. For example, 'a1','b2' becomes a1|b2, and the Trim and
                    ' ToUpper below turn it into A1|B2. Only this ByVal copy changes; the caller's
                    ' string is untouched.
                    MySettingsCaixasEntradasRestritas = MySettingsCaixasEntradasRestritas.Replace(",", "|").Replace("'", "")

                    comm = comm & ", @ListaCaixaEntrada = " & ParametroTextoHistograma(cmd, MySettingsCaixasEntradasRestritas.Trim.ToUpper)

                End If

            Else
                ' A single-box request never sends @usuario or @ListaCaixaEntrada, whatever the
                ' user's level.
                comm = comm & ", @Identificacao = " & ParametroTextoHistograma(cmd, Identificacao)
            End If

            comm = comm & ", @IncluirDesativadas = " & ParametroTextoHistograma(cmd, IIf(IncluirDesativadas, "S", "N"))

            cmd.CommandText = comm

            RS = cmd.ExecuteReader
            While RS.Read
                Linha = Tabela.NewRow()

                Linha("Identificacao") = RS("Identificacao")
                Linha("Nome") = RS("Nome")
                Linha("NroFabricacao") = RS("NroFabricacao")
                Linha("CodigoLocal") = RS("CodigoLocal")
                Linha("Status") = IIf(RS("Status") = "S", "ATIVA", "DESATIVADA")

                Linha("d01") = RS("d1").ToString.Trim
                Linha("d02") = RS("d2").ToString.Trim
                Linha("d03") = RS("d3").ToString.Trim
                Linha("d04") = RS("d4").ToString.Trim
                Linha("d05") = RS("d5").ToString.Trim
                Linha("d06") = RS("d6").ToString.Trim
                Linha("d07") = RS("d7").ToString.Trim
                Linha("d08") = RS("d8").ToString.Trim
                Linha("d09") = RS("d9").ToString.Trim
                Linha("d10") = RS("d10").ToString.Trim
                Linha("d11") = RS("d11").ToString.Trim
                Linha("d12") = RS("d12").ToString.Trim
                Linha("d13") = RS("d13").ToString.Trim
                Linha("d14") = RS("d14").ToString.Trim
                Linha("d15") = RS("d15").ToString.Trim
                Linha("d16") = RS("d16").ToString.Trim
                Linha("d17") = RS("d17").ToString.Trim
                Linha("d18") = RS("d18").ToString.Trim
                Linha("d19") = RS("d19").ToString.Trim
                Linha("d20") = RS("d20").ToString.Trim
                Linha("d21") = RS("d21").ToString.Trim
                Linha("d22") = RS("d22").ToString.Trim
                Linha("d23") = RS("d23").ToString.Trim
                Linha("d24") = RS("d24").ToString.Trim
                Linha("d25") = RS("d25").ToString.Trim
                Linha("d26") = RS("d26").ToString.Trim
                Linha("d27") = RS("d27").ToString.Trim
                Linha("d28") = RS("d28").ToString.Trim
                Linha("d29") = RS("d29").ToString.Trim
                Linha("d30") = RS("d30").ToString.Trim
                Linha("d31") = RS("d31").ToString.Trim

                Tabela.Rows.Add(Linha)
            End While

            RS.Close()

        Catch ex As OleDbException
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub



    ''' <summary>
    ''' Same flow as the ECF methods, but for the SAT procedures, with different identifying columns
    ''' and an exemption list made of admin flags '5' and '3'.
    ''' </summary>
    Public Sub ProcessaHistogramaSAT(ByRef Tabela As DataTable, ByVal CaixaEntrada As String, ByVal MySettingsConnectionStringDB As String, ByVal VisaoTodasCaixasEntrada As Boolean, ByVal MySettingsUsuarioLogin As String, ByVal MySettingsAdminUser As String, ByVal Competencia As String, ByVal Funcao As String, ByVal IncluirDesativadas As Boolean, ByVal ChaveConsultaSATSefaz As String, ByVal Versao As String)

        Dim Conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        Conn.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = Conn

        ' A CommandTimeout of 0 makes the command wait without a time limit for the procedure to
        ' finish.
        cmd.CommandTimeout = 0

        Tabela.Columns.Add("CaixaEntrada")
        Tabela.Columns.Add("Nome")
        Tabela.Columns.Add("NSerieSAT")
        Tabela.Columns.Add("CodigoLocal")
        Tabela.Columns.Add("Status")
        Tabela.Columns.Add("d01")
        Tabela.Columns.Add("d02")
        Tabela.Columns.Add("d03")
        Tabela.Columns.Add("d04")
        Tabela.Columns.Add("d05")
        Tabela.Columns.Add("d06")
        Tabela.Columns.Add("d07")
        Tabela.Columns.Add("d08")
        Tabela.Columns.Add("d09")
        Tabela.Columns.Add("d10")
        Tabela.Columns.Add("d11")
        Tabela.Columns.Add("d12")
        Tabela.Columns.Add("d13")
        Tabela.Columns.Add("d14")
        Tabela.Columns.Add("d15")
        Tabela.Columns.Add("d16")
        Tabela.Columns.Add("d17")
        Tabela.Columns.Add("d18")
        Tabela.Columns.Add("d19")
        Tabela.Columns.Add("d20")
        Tabela.Columns.Add("d21")
        Tabela.Columns.Add("d22")
        Tabela.Columns.Add("d23")
        Tabela.Columns.Add("d24")
        Tabela.Columns.Add("d25")
        Tabela.Columns.Add("d26")
        Tabela.Columns.Add("d27")
        Tabela.Columns.Add("d28")
        Tabela.Columns.Add("d29")
        Tabela.Columns.Add("d30")
        Tabela.Columns.Add("d31")

        Dim Linha As DataRow
        Dim RS As OleDbDataReader

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            Dim comm As String = ""

            ' When Versao is exactly 'V', the whole Competencia is sent as one date. Any other
            ' value, including Nothing or '', calls the second procedure with year and month sent
            ' separately.
            If Versao = "V" Then

                comm = "exec PrRFDVisaoSitSAT "

                ' There is no trailing comma here, because every clause appended later starts with
                ' ', '.
                comm = comm & " @Competencia = " & ParametroTextoHistograma(cmd, Format(CDate(Competencia), "yyyy/MM/dd"))

            Else

                comm = "exec PrRFDVisaoSitSAT2 "

                comm = comm & " @Ano = " & ParametroTextoHistograma(cmd, Format(CDate(Competencia), "yyyy")) & ","
                ' Format with MM keeps two digits, so month 3 is sent as 03, matching the padded
                ' form used for the date.
                comm = comm & " @Mes = " & ParametroTextoHistograma(cmd, Format(CDate(Competencia), "MM"))

            End If


            If VisaoTodasCaixasEntrada Then

                comm = comm & ", @CaixaEntrada = NULL"

                ' @usuario is left out for the USRX01 login and for admin flags '5' or '3'. Every
                ' other user in the all-boxes view is narrowed by the upper-cased login.
                If Not (UCase(MySettingsUsuarioLogin.Trim.ToUpper) = "USRX01") And Not MySettingsAdminUser.Trim = "5" And Not MySettingsAdminUser.Trim = "3" Then

                    comm = comm & ", @usuario = " & ParametroTextoHistograma(cmd, MySettingsUsuarioLogin.Trim.ToUpper)

                End If

            Else
                ' The single-box filter uses @CaixaEntrada, the name these procedures expect,
                ' instead of @Identificacao.
                comm = comm & ", @CaixaEntrada = " & ParametroTextoHistograma(cmd, CaixaEntrada)
            End If

            comm = comm & ", @IncluirDesativadas = " & ParametroTextoHistograma(cmd, IIf(IncluirDesativadas, "S", "N"))

            cmd.CommandText = comm

            RS = cmd.ExecuteReader
            While RS.Read
                Linha = Tabela.NewRow()

                ' The column names follow the SAT procedures' result set, CaixaEntrada and
                ' NSerieSAT, instead of the ECF names. The day columns are mapped the same way as
                ' in the other methods.
                Linha("CaixaEntrada") = RS("CaixaEntrada")
                Linha("Nome") = RS("Nome")
                Linha("NSerieSAT") = RS("NSerieSAT")
                Linha("CodigoLocal") = RS("CodigoLocal")
                Linha("Status") = IIf(RS("Status") = "S", "ATIVA", "DESATIVADA")

                Linha("d01") = RS("d1").ToString.Trim
                Linha("d02") = RS("d2").ToString.Trim
                Linha("d03") = RS("d3").ToString.Trim
                Linha("d04") = RS("d4").ToString.Trim
                Linha("d05") = RS("d5").ToString.Trim
                Linha("d06") = RS("d6").ToString.Trim
                Linha("d07") = RS("d7").ToString.Trim
                Linha("d08") = RS("d8").ToString.Trim
                Linha("d09") = RS("d9").ToString.Trim
                Linha("d10") = RS("d10").ToString.Trim
                Linha("d11") = RS("d11").ToString.Trim
                Linha("d12") = RS("d12").ToString.Trim
                Linha("d13") = RS("d13").ToString.Trim
                Linha("d14") = RS("d14").ToString.Trim
                Linha("d15") = RS("d15").ToString.Trim
                Linha("d16") = RS("d16").ToString.Trim
                Linha("d17") = RS("d17").ToString.Trim
                Linha("d18") = RS("d18").ToString.Trim
                Linha("d19") = RS("d19").ToString.Trim
                Linha("d20") = RS("d20").ToString.Trim
                Linha("d21") = RS("d21").ToString.Trim
                Linha("d22") = RS("d22").ToString.Trim
                Linha("d23") = RS("d23").ToString.Trim
                Linha("d24") = RS("d24").ToString.Trim
                Linha("d25") = RS("d25").ToString.Trim
                Linha("d26") = RS("d26").ToString.Trim
                Linha("d27") = RS("d27").ToString.Trim
                Linha("d28") = RS("d28").ToString.Trim
                Linha("d29") = RS("d29").ToString.Trim
                Linha("d30") = RS("d30").ToString.Trim
                Linha("d31") = RS("d31").ToString.Trim

                Tabela.Rows.Add(Linha)
            End While

            RS.Close()

        Catch ex As OleDbException
            Throw New Exception(ex.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Creates an unnamed positional VarChar parameter holding Valor's text, appends it to
    ''' cmd.Parameters and returns '?' for the caller to splice into the SQL. Nothing becomes an
    ''' empty string rather than a database NULL, which is why the callers write NULL into the SQL
    ''' text directly. Values pass through ToString, so dates must be formatted before the call.
    ''' </summary>
    Private Shared Function ParametroTextoHistograma(ByVal cmd As OleDbCommand, ByVal Valor As Object) As String
        Dim Parametro As New OleDbParameter("?", OleDbType.VarChar)
        Parametro.Value = If(Valor Is Nothing, String.Empty, Valor.ToString())
        cmd.Parameters.Add(Parametro)
        Return "?"
    End Function

End Class
