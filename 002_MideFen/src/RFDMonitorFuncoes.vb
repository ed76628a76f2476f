Imports System.IO
Imports System.Text
Imports System.Data.DataTable
Imports System.Data.DataSet
Imports System.Net.Mail
Imports System.Runtime.InteropServices

Imports Ionic.Utils.Zip

Imports System.Web
Imports System.Xml
Imports System.Xml.XmlDocument

Imports MideFen.GerenciadorXML
Imports System.Security.Cryptography

Imports System.Data.SqlClient

Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' Returns a fixed text instead of reading the clock or any file, so every call gives the same
    ''' value.
    ''' </summary>
    Public Function DataHoraUltimoPacoteSetupAtualizacao() As String
        Return "04/09/2024 18:18"
    End Function

    ''' <summary>
    ''' The Unicode declarations bind the wide-character Win32 entry points, so .NET strings are
    ''' passed as UTF-16 without ANSI conversion.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    'ConsisteInscricaoEstadual(Insc: CPF/Inscricao Estadual, UF: UF do estado da inscricao)
    Declare Function ConsisteInscricaoEstadual Lib "DllInscE32.dll" (ByVal Insc As String, ByVal UF As String) As Integer

    ''' <summary>
    ''' Reads one key through GetPrivateProfileString into a 1024-character buffer. A longer value
    ''' comes back cut short. When the key or section is missing, the API copies DefaultValue
    ''' instead, so an empty result can mean a missing key with an empty default or a key stored
    ''' with an empty value.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, _
                             ByVal SectionName As String, _
                             ByVal KeyName As String, _
                             ByVal DefaultValue As String) As String
        Dim RetChars As Integer
        Dim RetString As String = Space(1024)

        RetChars = GetPrivateProfileString(SectionName, KeyName, DefaultValue, RetString, _
                                           RetString.Length, INIPath)
        ' RetChars is the count of characters copied, without the terminating null. Substring
        ' keeps only those characters and drops the padding spaces from Space(1024).
        If RetChars > 0 Then
            Return RetString.Substring(0, RetChars)
        End If

        Return ""
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, _
                        ByVal KeyName As String, ByVal TheValue As String)

        Call WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub


    ''' <summary>
    ''' Passing Nothing as the value to WritePrivateProfileString removes the key from its section
    ''' instead of writing an empty value.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, _
                         ByVal KeyName As String)

        Call WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub

    ''' <summary>
    ''' Writes only the first table of the DataSet, one line per row, with no header line and no
    ''' quoting. A value that contains sepChar or a line break will split its field. The name passed
    ''' in always gets ".csv" appended.
    ''' </summary>
    Public Sub DatatableToCSV(ByVal dtTemp As DataSet, ByVal strFileName As String, ByVal sepChar As String)
        ' The writer is opened before Try, so a failure to open throws before there is anything to
        ' close. Once it is open, Finally closes it even if a row fails.
        Dim writer As StreamWriter = New StreamWriter(strFileName & ".csv")

        Try

            Dim field As String = ""
            Dim row As System.Text.StringBuilder = New System.Text.StringBuilder()
            Dim r As DataRow = Nothing
            Dim c As DataColumn = Nothing

            For Each r In dtTemp.Tables(0).Rows

                ' field starts empty for each row, so the first column has no leading separator.
                ' After that, every column is preceded by sepChar. Example with sepChar ";" and
                ' values 1, A, 3: "1;A;3". A DBNull value appends as empty text.
                field = ""
                row = New System.Text.StringBuilder()

                For Each c In dtTemp.Tables(0).Columns

                    row.Append(field).Append(r(c.ColumnName))
                    field = sepChar

                Next

                writer.WriteLine(row.ToString())

            Next

        Finally
            writer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Drives Excel through COM on the workbook's active sheet. Column names go in row 1 and data
    ''' rows start in row 2, so a table with 3 rows fills rows 2 to 4. Any existing file at
    ''' strFileName is deleted first, and DisplayAlerts is turned off so SaveAs does not stop on a
    ''' prompt.
    ''' </summary>
    Public Sub DatatableToExcel(ByVal dtTemp As DataSet, ByVal strFileName As String)
        Dim appExcel As New Excel.Application
        Dim objBooks As Excel.Workbook
        Dim objSheet As Excel.Worksheet
        Dim dt As DataTable
        objBooks = appExcel.Workbooks.Add
        objSheet = objBooks.ActiveSheet


        dt = dtTemp.Tables(0)

        Dim colIndex As Integer = 0
        Dim rowIndex As Integer = 0

        'column headings:
        For Each col As DataColumn In dt.Columns
            colIndex = colIndex + 1
            appExcel.Cells(1, colIndex) = col.ColumnName
        Next

        'rows:
        For Each R As DataRow In dt.Rows


            'add each row's cell data...
            rowIndex = rowIndex + 1
            colIndex = 0
            For Each col As DataColumn In dt.Columns
                colIndex = colIndex + 1
                ' rowIndex + 1 shifts data below the heading row. appExcel.Cells refers to the
                ' active sheet, which is objSheet from the new workbook.
                appExcel.Cells(rowIndex + 1, colIndex) = R(col.ColumnName)
            Next
        Next

        With objSheet
            .Columns.AutoFit()
        End With

        If File.Exists(strFileName) Then
            File.Delete(strFileName)
        End If

        appExcel.DisplayAlerts = False
        objBooks.SaveAs(strFileName)

        objBooks.Close()
        appExcel.Quit()

    End Sub

    ''' <summary>
    ''' Builds a single-quoted SQL text literal by doubling every embedded apostrophe. Example:
    ''' d'agua becomes 'd''agua'. Nothing becomes ''.
    ''' </summary>
    Shared Function aspas(ByVal Texto As String)
        If Texto Is Nothing Then Texto = ""
        Return "'" & Replace(Texto, Chr(39), "''") & "'"
    End Function

    ''' <summary>
    ''' Turns text with either decimal convention into a Double. If both separators appear, the one
    ''' that comes last is taken as the decimal mark and the other is dropped. Example: "1,450.00"
    ''' loses its commas, giving "1450.00", then swaps the dot for a comma, giving "1450,00", and
    ''' the shared steps below turn that into "1450.00". A lone comma is read as the decimal mark
    ''' ("3,5" gives 3.5). A lone dot is also read as decimal ("1.450" gives 1.45).
    ''' </summary>
    Shared Function MyVal(ByVal varString As String) As Double

        If varString Is Nothing Then varString = ""

        varString = IIf(IsDBNull(varString), "", varString)

        If varString.IndexOf(",") >= 0 And varString.IndexOf(".") >= 0 Then
            'ex =1.450,00  ou  1,450.00
            If varString.LastIndexOf(".") > varString.LastIndexOf(",") Then varString = varString.Replace(",", "").Replace(".", ",") '1,450.00 -> 1450,00
            varString = varString.Replace(".", "|") '1|450,00
            varString = varString.Replace(",", ".") '1|450.00
            varString = varString.Replace("|", "") '1450.00
        End If

        ' Val always reads a dot as the decimal mark and returns 0 for non-numeric text. CStr
        ' formats with the current culture, which may produce a comma again. That is why the
        ' result is normalised once more before the final Val.
        varString = CStr(Val(varString.Replace(",", ".")))

        Return Val(Replace(varString, ",", "."))
    End Function

    ''' <summary>
    ''' Uses the same normalisation as MyVal but returns text for an SQL statement, always with a
    ''' dot as the decimal mark. Example: "1.450,75" gives "1450.75". Text Val cannot read gives
    ''' "0".
    ''' </summary>
    Shared Function SQLDecimal(ByVal varString As String) As String

        If varString Is Nothing Then varString = ""

        varString = IIf(IsDBNull(varString), "", varString)

        If varString.IndexOf(",") >= 0 And varString.IndexOf(".") >= 0 Then
            'ex =1.450,00  ou  1,450.00
            If varString.LastIndexOf(".") > varString.LastIndexOf(",") Then varString = varString.Replace(",", "").Replace(".", ",") '1,450.00 -> 1450,00
            varString = varString.Replace(".", "|") '1|450,00
            varString = varString.Replace(",", ".") '1|450.00
            varString = varString.Replace("|", "") '1450.00
        End If

        varString = CStr(Val(varString.Replace(",", ".")))

        ' CStr under a comma-decimal culture can give "1450,75", so this replace is needed to keep
        ' the SQL literal dot-based.
        Return Replace(varString, ",", ".")
    End Function

    ''' <summary>
    ''' Returns the unquoted word NULL when valor is not a date. Otherwise the value is parsed with
    ''' CDate in the current culture and formatted for the chosen type: empty or DATE gives date
    ''' only, SMALLDATETIME adds hours and minutes, DATETIME adds seconds, and TIME gives only the
    ''' time. Example: a value read as 5 March 2024 14:30, with SMALLDATETIME and "S", gives
    ''' '2024/03/05 14:30'.
    ''' </summary>
    Shared Function SQLDate(ByVal valor As String, ByVal FormatoSQL As String, Optional ByVal TipoData As String = """" & " ou date|time|smalldatetime|datetime") As String
        Dim strRet As String = "NULL"
        If IsDate(valor) Then
            If TipoData.Trim = "" Or TipoData.Trim.ToUpper = "DATE" Then
                strRet = Format(CDate(valor), "yyyy/MM/dd")
            ElseIf TipoData.Trim.ToUpper = "SMALLDATETIME" Then
                strRet = Format(CDate(valor), "yyyy/MM/dd HH:mm")
            ElseIf TipoData.Trim.ToUpper = "DATETIME" Then
                strRet = Format(CDate(valor), "yyyy/MM/dd HH:mm:ss")
            ElseIf TipoData.Trim.ToUpper = "TIME" Then
                strRet = Format(CDate(valor), "HH:mm:ss")
            End If
            ' "S" wraps the value in single quotes through aspas. Any other FormatoSQL encloses it
            ' in # delimiters. The "/" in the format strings is the culture's date separator, not
            ' a literal slash.
            If FormatoSQL = "S" Then
                strRet = aspas(strRet)
            Else
                strRet = "#" & strRet & "#"
            End If
        End If
        Return strRet
    End Function

    ''' <summary>
    ''' Matches the input against a fixed list of colour words. The check ignores case and looks for
    ''' the word anywhere in the text, and the first match in the order below wins. Example:
    ''' "SRV\Verde01" returns "VERDE". Input with no listed word is returned exactly as given,
    ''' without trimming.
    ''' </summary>
    Function RetornaNomeInstanciaServidorLocalRemoto(ByVal ServidorLocalRemoto As String) As String

        Dim strRetorno As String
        strRetorno = ServidorLocalRemoto

        If ServidorLocalRemoto.Trim.ToUpper.IndexOf("BRANCO") >= 0 Then
            strRetorno = "BRANCO"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("AMARELO") >= 0 Then
            strRetorno = "AMARELO"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("AZUL") >= 0 Then
            strRetorno = "AZUL"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("VERDE") >= 0 Then
            strRetorno = "VERDE"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("VERMELHO") >= 0 Then
            strRetorno = "VERMELHO"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("PRETO") >= 0 Then
            strRetorno = "PRETO"
        ElseIf ServidorLocalRemoto.Trim.ToUpper.IndexOf("ROXO") >= 0 Then
            strRetorno = "ROXO"
        End If


        Return strRetorno

    End Function

    ''' <summary>
    ''' Accepts a name when MyRight of its trimmed, upper-cased form, taken 3 long, is XML or OLD.
    ''' Because of the upper-casing, "file.xml" and "FILE.XML" are treated the same. Arquivo must
    ''' not be Nothing here, because Trim is called on it.
    ''' </summary>
    Function ExtensaoValidaRoboXML(ByVal NomeArquivo As String) As Boolean
        Dim blnExtensaoValida As Boolean = False
        If MyRight(NomeArquivo.Trim.ToUpper, 3) = "XML" Then
            blnExtensaoValida = True
        ElseIf MyRight(NomeArquivo.Trim.ToUpper, 3) = "OLD" Then
            blnExtensaoValida = True
        End If

        Return blnExtensaoValida
    End Function

    ''' <summary>
    ''' Appends one line to a file in the LogOperacao folder under the application base directory,
    ''' and creates the folder when needed. Nothing is written when the log name is blank or is
    ''' LoginTrace.TXT, in any letter case. Arquivo and CaixaEntrada must not be Nothing, because
    ''' Trim is called on both.
    ''' </summary>
    Sub GravaLogOperacao(ByVal Arquivo As String, ByVal CaixaEntrada As String, ByVal Mensagem As String, ByVal ArquivoLogOperacao As String)

        'Abrindo arquivo de texto para gravar log de operação Inicio
        Dim DiretorioLogOperacao, FileLog, DadosLog, strDetArquivo As String
        Dim IdThread As Integer
        Dim fsDiretorioLogOperacao As FileStream
        Dim sDiretorioLogOperacao As StreamWriter
        Dim Ex As Exception

        If ArquivoLogOperacao.Trim.Length = 0 Then
            Exit Sub

        ElseIf ArquivoLogOperacao.Trim.ToUpper = "LoginTrace.TXT".ToUpper Then
            Exit Sub
        End If

        IdThread = System.Threading.Thread.CurrentThread.ManagedThreadId
        ' Line layout: timestamp -> ThreadID -> Programa -> Msg:, then the optional "(Arquivo: x)
        ' " and "(CaixaEntrada: y) " parts, then the message.
        DadosLog = Format(Now(), "dd/MM/yyyy HH:mm:ss")
        DadosLog = DadosLog & " -> ThreadID: " & IdThread
        DadosLog = DadosLog & " -> Programa: " & My.Application.Info.ProductName
        DadosLog = DadosLog & " -> Msg: "

        strDetArquivo = ""
        If Not (Arquivo.Trim.Length = 0) Then
            strDetArquivo = strDetArquivo & "(Arquivo: " & Arquivo & ") "
        End If

        If Not (CaixaEntrada.Trim.Length = 0) Then
            strDetArquivo = strDetArquivo & "(CaixaEntrada: " & CaixaEntrada & ") "
        End If

        DadosLog = DadosLog & strDetArquivo & Mensagem

        Try
            DiretorioLogOperacao = AppDomain.CurrentDomain.BaseDirectory & "LogOperacao"

            If Not Directory.Exists(DiretorioLogOperacao) Then
                Directory.CreateDirectory(DiretorioLogOperacao)
            End If

            FileLog = DiretorioLogOperacao & "\" & ArquivoLogOperacao
            ' FileMode.Append with FileShare.ReadWrite lets several threads or processes append to
            ' the same log at once. A 4096-byte buffer is used.
            fsDiretorioLogOperacao = New FileStream(FileLog, FileMode.Append, System.Security.AccessControl.FileSystemRights.AppendData, FileShare.ReadWrite, 4096, FileOptions.None)
            sDiretorioLogOperacao = New StreamWriter(fsDiretorioLogOperacao)

            sDiretorioLogOperacao.WriteLine(DadosLog)
            sDiretorioLogOperacao.Flush()
            sDiretorioLogOperacao.Close()

        Catch Ex

            ' Callers get a plain Exception that carries only the original message, not the
            ' original exception type.
            Throw New Exception(Ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after Send completes. It returns False with nothing sent when no To
    ''' address remains after filtering. Any failure while building or sending is rethrown as a
    ''' plain Exception with the same message.
    ''' </summary>
    Function EnviaEmail(ByVal ServidorSMTP As String, ByVal Port As Integer, ByVal UserNameLogin As String, _
                      ByVal Senha As String, ByVal Autenticacao As Boolean, _
                      ByVal Anexos As String, ByVal EmailFrom As String, _
                      ByVal EmailTo As String, ByVal emailCC As String, _
                      ByVal emailBCC As String, ByVal Subject As String, _
                      ByVal Msg As String, ByVal CaixaEntrada As String, ByVal NomeArquivo As String, _
                      ByVal IsBodyHtml As Boolean) As Boolean

        Dim oMsg As New MailMessage
        ' The server, port, login, password and sender are overwritten here, so the values callers
        ' pass for these parameters do not reach the SMTP client.
        ServidorSMTP = "smtp.mailhost.example"
        Port = 587
        UserNameLogin = "monitor@mailhost.example"
        Senha = "<SMTP_PASSWORD>"
        EmailFrom = "monitor@mailhost.example"
        ' ##Montando mensagem

        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim oMailSmtp As New SmtpClient(ServidorSMTP, Port)

        Try
            Dim arr As String()
            Dim arrCCEmail As String()
            Dim arrAnexo As String()

            Dim IndiceCopiaCarbono As Integer

            Dim i As Integer

            Dim blnExistemUsuarios As Boolean

            If EmailTo.Trim.Length <> 0 Then

                arr = EmailTo.Trim.Split(CChar(";"))

                'Email Para
                For i = 0 To UBound(arr)
                    ' To addresses are split on ";". Blank entries and the fixed support address
                    ' are skipped. The address list is compared ignoring case, so duplicates are
                    ' added once.
                    If Not arr(i).Trim.Length = 0 Then
                        'não adicionar duas vezes o email de suporte
                        If arr(i).Trim = "suporte@mailhost.example" Then GoTo RetornoFor
                        'verificar se efetivamante o usuario já está adicionado no  ColecaoCopiaCarbono
                        blnExistemUsuarios = False
                        For IndiceCopiaCarbono = 0 To oMsg.To.Count - 1
                            If oMsg.To(IndiceCopiaCarbono).Address.Trim.ToUpper = arr(i).Trim.ToUpper Then
                                blnExistemUsuarios = True
                                Exit For
                            End If
                        Next

                        If blnExistemUsuarios = False Then
                            oMsg.To.Add(New MailAddress(arr(i)))
                        End If
                    End If
RetornoFor:
                Next
            End If

            If oMsg.To.Count = 0 Then
                Exit Function
            End If

            ' CC entries get the same split and case-insensitive duplicate check, but the support
            ' address is not filtered out here.
            If Not emailCC Is Nothing And Not emailCC = String.Empty Then

                'Email CC
                arrCCEmail = emailCC.Trim.Split(CChar(";"))
                For i = 0 To UBound(arrCCEmail)
                    If Not arrCCEmail(i).Trim.Length = 0 Then
                        'verificar se efetivamante o usuario já está adicionado no  ColecaoCopiaCarbono
                        blnExistemUsuarios = False
                        For IndiceCopiaCarbono = 0 To oMsg.CC.Count - 1
                            If oMsg.CC(IndiceCopiaCarbono).Address.Trim.ToUpper = arrCCEmail(i).Trim.ToUpper Then
                                blnExistemUsuarios = True
                                Exit For
                            End If
                        Next

                        If blnExistemUsuarios = False Then
                            oMsg.CC.Add(New MailAddress(arrCCEmail(i)))
                        End If
                    End If
                Next
            End If

            'Email CO
            If Not emailBCC Is Nothing And Not emailBCC = String.Empty Then
                ' BCC is not split, so it must hold exactly one address, or MailAddress throws.
                oMsg.Bcc.Add(New MailAddress(emailBCC))
            End If


            'Anexo
            If Not Anexos Is Nothing And Not Anexos = String.Empty Then

                ' Each non-blank ";"-separated entry is opened as a file attachment, so a path
                ' that does not exist fails the whole send.
                arrAnexo = Anexos.Trim.Split(CChar(";"))
                For i = 0 To UBound(arrAnexo)
                    If Not arrAnexo(i).Trim.Length = 0 Then
                        oMsg.Attachments.Add(New Attachment(arrAnexo(i)))
                    End If
                Next

            End If

            'Remetente
            oMsg.From = New MailAddress(EmailFrom)

            'Assunto
            oMsg.Subject = Subject

            'Mensagem
            oMsg.Body = Msg
            oMsg.IsBodyHtml = IsBodyHtml


            'Prioridade
            oMsg.Priority = MailPriority.Normal

            'Usuário e senha SMTP
            oMailSmtp.Credentials = New System.Net.NetworkCredential(UserNameLogin, Senha)

            'Editando os dados para envio SMTP
            If Autenticacao = False Then
                oMailSmtp.EnableSsl = False
            Else
                oMailSmtp.EnableSsl = True
            End If

            Dim Minutos As Integer = 10
            ' 10 minutes is 10 × 60 × 1000 = 600000 ms, the unit SmtpClient.Timeout expects.
            oMailSmtp.Timeout = Minutos * 60 * 1000

            'Enviando mensagem
            oMailSmtp.Send(oMsg)


            EnviaEmail = True

        Catch e As Exception

            Throw New Exception(e.Message)

        Finally

            oMsg = Nothing
            oMailSmtp = Nothing

        End Try

    End Function

    'Validacao do CGC
    Function ValidaCNPJ_CPF(ByVal pstrCNPJ_CPF As String) As Boolean

        'pesos: 2, 3, 4, 5, 6, 7, 2, 3, 4, 5, 6, 7, 8, 9
        'pesos: 2, 3, 4, 5, 6, 7, 8, 9, 2, 3, 4, 5
        Dim DV As Integer
        Dim strNovoDV As String
        Dim intCont As Integer
        Dim intSoma As Long
        Dim intResto As Long
        Dim Peso As Integer
        Dim intContLen As Integer

        If IsDBNull(pstrCNPJ_CPF) Then
            ValidaCNPJ_CPF = False
            Exit Function
        End If

        ' Dots, slashes and hyphens are stripped, so formatted and unformatted input are treated
        ' the same. After that, only 11 digits (CPF) or 14 digits (CNPJ) pass.
        pstrCNPJ_CPF = Replace(pstrCNPJ_CPF, ".", "")
        pstrCNPJ_CPF = Replace(pstrCNPJ_CPF, "/", "")
        pstrCNPJ_CPF = Replace(pstrCNPJ_CPF, "-", "")

        If Not IsNumeric(pstrCNPJ_CPF) Then
            ValidaCNPJ_CPF = False
            Exit Function
        End If

        If (Len(Trim(pstrCNPJ_CPF)) <> 11) And (Len(Trim(pstrCNPJ_CPF)) <> 14) Then
            ValidaCNPJ_CPF = False
            Exit Function
        End If

        ' Mid is 1-based, so starting at Length - 1 takes the last two characters, the check
        ' digits given by the caller.
        DV = CInt(Mid(pstrCNPJ_CPF, pstrCNPJ_CPF.Length - 1, 2))
        '** inicio ***************************************
        '** valida o primeiro digito
        strNovoDV = ""
        ' The two check digits are recomputed from the base digits, and each new digit is appended
        ' before the next pass. The second pass therefore runs over one more digit.
        pstrCNPJ_CPF = Mid(pstrCNPJ_CPF, 1, Len(pstrCNPJ_CPF) - 2)
        intContLen = 1
        While intContLen <= 2 '** 2=qde de digitos que formam o dv do CGC/CPF

            intSoma = 0

            Peso = 2

            ' Weights run from the rightmost digit starting at 2. For a CNPJ base (12 or 13
            ' digits) they go back to 2 after 9. For a CPF base (9 or 10 digits) they keep rising
            ' to 10 and 11.
            For intCont = Len(pstrCNPJ_CPF) To 1 Step -1
                intSoma = intSoma + (CLng(Mid(pstrCNPJ_CPF, intCont, 1)) * Peso)
                Peso = Peso + 1
                If (Len(pstrCNPJ_CPF) > 11) And (Peso > 9) Then
                    Peso = 2
                End If
            Next

            ' This is the remainder mod 11. A remainder of 0 or 1 gives digit 0, otherwise the
            ' digit is 11 minus the remainder. Example: a sum of 162 leaves 8, giving 3. A
            ' following sum of 204 leaves 6, giving 5, so the expected check value is 35.
            intResto = intSoma - ((intSoma \ 11) * 11)
            If intResto < 2 Then
                pstrCNPJ_CPF = pstrCNPJ_CPF & "0"
                strNovoDV = strNovoDV & "0"
            Else
                pstrCNPJ_CPF = pstrCNPJ_CPF & CStr(11 - intResto)
                strNovoDV = strNovoDV & CStr(11 - intResto)
            End If

            intContLen = intContLen + 1
        End While

        ' Both sides are compared as numbers, so a check value of "05" matches DV 5.
        If CDbl(strNovoDV) = DV Then
            ValidaCNPJ_CPF = True
        Else
            ValidaCNPJ_CPF = False
        End If
        '** fim ************************************
    End Function

    'Valida Dominio do EMail
    Function ValidaDominioEmail(ByVal Email As String) As Boolean
        Dim DOMAIN As String
        Dim oEmail As System.Net.Mail.MailAddress
        Dim IPHost As System.Net.IPHostEntry

        ValidaDominioEmail = False

        DOMAIN = ""
        Try

            'tenta criar uma instancia de MailAdddress com o email informado
            oEmail = New System.Net.Mail.MailAddress(Email)
            DOMAIN = oEmail.Host

        Catch ex As Exception

            MsgBox("Email informado não está em um formato válido!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Function

        End Try

        Try

            'tenta resolver o host (dominio) atraves do DNS
            IPHost = System.Net.Dns.GetHostEntry(DOMAIN)

        Catch ex As Exception

            'Se falhar pergunta ao usuario se deseja salvar assim msm
            If MsgBox("Dominio do Email: " & DOMAIN & " Não pode Ser Verificado ou é Invalido" & Chr(13) & Chr(10) & "Salvar Assim Mesmo?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Function

        End Try

        ValidaDominioEmail = True

    End Function

    ''' <summary>
    ''' Shifts each character with a code above 31 by the mask entry for its position, which cycles
    ''' every 9 characters. Decrypting subtracts what encrypting added. Codes 0 to 31 are copied
    ''' unchanged.
    ''' </summary>
    Function FormatCripto(ByVal StrCripto As String, ByVal Criptografar As Boolean) As String
        Dim Caracter, Aleatorio, Mascara(9), Operador, Result
        Mascara(0) = 0
        Mascara(1) = 0
        Mascara(2) = 0
        Mascara(3) = 0
        Mascara(4) = 0
        Mascara(5) = 0
        Mascara(6) = 0
        Mascara(7) = 0
        Mascara(8) = 0
        Result = ""
        For Caracter = 1 To Len(StrCripto)
            Aleatorio = Asc(Mid$(StrCripto, Caracter, 1))
            If Aleatorio > 31 Then
                ' Subtracting 32 maps codes 32 to 255 onto 0 to 223. The shift wraps modulo 224,
                ' and adding 32 back keeps the result printable. Example with a mask entry of 5:
                ' "A" (65) gives 33, then 38, then 70 ("F"). Decrypting 70 gives 38, then 33, then
                ' 65.
                Aleatorio = Aleatorio - 32
                If Criptografar Then
                    Operador = 1
                Else
                    Operador = -1
                End If
                Aleatorio = Aleatorio + (Mascara((Caracter - 1) Mod 9) * Operador)
                Aleatorio = Aleatorio Mod 224
                ' VB Mod keeps the sign of the dividend, so a negative result after subtracting is
                ' moved back into the 0 to 223 range here.
                If Aleatorio < 0 Then Aleatorio = 224 + Aleatorio
                Aleatorio = Aleatorio + 32
            End If
            Result = Result & Chr(Aleatorio)
        Next
        FormatCripto = Result
    End Function

End Class
