Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Encrypts or decrypts with one routine. Criptografar True adds the key value for each
    ''' position and False subtracts it, so passing the output back with False restores the input
    ''' for codes from 32 upward. Characters whose code is 31 or below are copied through unchanged.
    ''' </summary>
    Public Function FormatCriptoInfoCliente(ByVal StrCripto As String, ByVal Criptografar As Boolean) As String
        'Description :
        'Cette fonction de cryptage nagit que sur le ASCII compris entre 32 et 255. Le retour du résultat correspond à toujours des chiffres compris en 32 et 255, ce qui est important si le texte original contient Caractère spéciaux.
        'Elle généree la clé coresspondant sur de l'ASCII pour les caracteres invisible. Ils peuvent alors sans soucis être ouverts directement via SUBLIME TEXT par exemple. Clé tableau de nombres de longueur 9. Chaine Codée originale en ASCII modulo 224 addition de la clé modulo 224. puis addition de 32 et regénération char.

        'Key : tableau de nombres entiers de longueur 9.
        'La fonction Asc permet d’obtenir le code numérique correspondant à un caractère. Ainsi « Asc("T") » retourne 84, puisque 84 signifie « T » en ASCII.
        'La fonction Chr permet au contraire d’obtenir un caractère à partir d’un codage numérique.         ex : Chr(84) retourne « T ».      
        Dim Cle(9), K1, k2, I, CaractereOriginal
        Dim StrCripted
        ' Cle(9) declares ten slots (0 to 9), but only 0 to 8 are filled and read. The index below
        ' is taken modulo 9, so the key repeats every nine characters.
        Cle(0) = 77
        Cle(1) = 84
        Cle(2) = 79
        Cle(3) = 65
        Cle(4) = 73
        Cle(5) = 78
        Cle(6) = 67
        Cle(7) = 70
        Cle(8) = 82
        StrCripted = ""
        ' Positions are 1-based for Mid, and the key index (I - 1) Mod 9 maps position 1 to Cle(0)
        ' and position 10 back to Cle(0).
        For I = 1 To Len(StrCripto)
            CaractereOriginal = Asc(Mid(StrCripto, I, 1))
            If CaractereOriginal > 31 Then
                CaractereOriginal = CaractereOriginal - 32
                If Criptografar Then
                    k2 = 1
                Else
                    k2 = -1
                End If
                ' Encrypting "A" (65) at position 1: 65 - 32 = 33, plus Cle(0) 77 gives 110. That
                ' stays 110 after Mod 224 and becomes 142 after adding 32. Decrypting 142 gives
                ' 110 - 77 = 33, then 33 + 32 = 65.
                CaractereOriginal = CaractereOriginal + (Cle((I - 1) Mod 9) * k2)
                CaractereOriginal = CaractereOriginal Mod 224
                ' VB Mod keeps the sign of the dividend, so subtracting while decrypting can leave
                ' a negative remainder. For example, a space (32) decrypted at position 1 gives 0
                ' - 77 = -77, corrected here to 147, and then 179 after adding 32.
                If CaractereOriginal < 0 Then
                    CaractereOriginal = 224 + CaractereOriginal
                End If
                CaractereOriginal = CaractereOriginal + 32
            End If
            ' For shifted characters the Mod and the +32 put the code in 32..255 before Chr builds
            ' the character.
            StrCripted = StrCripted & Chr(CaractereOriginal)
        Next I
        FormatCriptoInfoCliente = StrCripted
    End Function

    ''' <summary>
    ''' Accepts a file name only when it has exactly one dot and the first three characters after
    ''' the dot fall in fixed sets: the first in 1-9 or A-V, the second in 1-9 or A-C, the third 9
    ''' or A-K. For example, "X.1A9" passes, "X.1AZ" fails on the third character and "a.b.c" fails
    ''' on the dot count. Characters after the third are not checked.
    ''' </summary>
    Public Function ArquivoPassouNoFiltro(ByVal NomeArquivo As String) As Boolean
        Dim Strings1() As String, Strings2 As String
        Dim string1, string2, string3 As String

        ArquivoPassouNoFiltro = False
        Strings1 = Split(NomeArquivo, ".")
        ' Split yields exactly two elements only when there is exactly one dot; a name with no dot
        ' gives UBound 0 and is rejected.
        If UBound(Strings1) <> 1 Then Exit Function
        Strings2 = Strings1(1)

        string1 = "123456789ABCDEFGHIJKLMNOPQRSTUV"
        ' Mid past the end of a short extension returns an empty string, and InStr with an empty
        ' search string returns 1. So an extension shorter than three characters is not rejected
        ' at the missing positions.
        If InStr(string1, Mid(Strings2, 1, 1)) = 0 Then
            Exit Function
        End If

        string2 = "123456789ABC"
        If InStr(string2, Mid(Strings2, 2, 1)) = 0 Then
            Exit Function
        End If

        string3 = "9ABCDEFGHIJK"
        If InStr(string3, Mid(Strings2, 3, 1)) = 0 Then
            Exit Function
        End If

        ArquivoPassouNoFiltro = True
    End Function

    ''' <summary>
    ''' Returns the last Tamanho characters of Texto, or the whole text when it is shorter. For
    ''' example, ("ABCDE", 3) starts at index 5 - 3 = 2 and gives "CDE", while ("AB", 3) gives "AB".
    ''' </summary>
    Public Function MyRight(ByVal Texto As String, ByVal Tamanho As Integer) As String
        MyRight = ""
        If Len(Texto) - Tamanho < 0 Then
            MyRight = Texto
        Else
            MyRight = Texto.Substring(Len(Texto) - Tamanho, Tamanho)
        End If
    End Function

    ''' <summary>
    ''' Fills the combo through ComboItem with the 27 state codes plus EX and SU, each used as both
    ''' text and value. An empty entry can come first so the user can leave the choice blank.
    ''' Returns True once binding has run.
    ''' </summary>
    Public Function CriaComboUF(ByRef combo As System.Windows.Forms.ComboBox, ByVal CriarBranco As Boolean) As Boolean
        CriaComboUF = False
        Dim cb As New MideFen.ComboItem

        If CriarBranco Then
            cb.add("", "")
        End If

        cb.add("AC", "AC")
        cb.add("AL", "AL")
        cb.add("AP", "AP")
        cb.add("AM", "AM")
        cb.add("BA", "BA")
        cb.add("CE", "CE")
        cb.add("DF", "DF")
        cb.add("ES", "ES")
        cb.add("GO", "GO")
        cb.add("MA", "MA")
        cb.add("MT", "MT")
        cb.add("MS", "MS")
        cb.add("MG", "MG")
        cb.add("PA", "PA")
        cb.add("PB", "PB")
        cb.add("PR", "PR")
        cb.add("PE", "PE")
        cb.add("PI", "PI")
        cb.add("RJ", "RJ")
        cb.add("RN", "RN")
        cb.add("RS", "RS")
        cb.add("RO", "RO")
        cb.add("RR", "RR")
        cb.add("SC", "SC")
        cb.add("SP", "SP")
        cb.add("SE", "SE")
        cb.add("TO", "TO")
        cb.add("EX", "EX")
        cb.add("SU", "SU")

        ' Bind attaches the built list to the combo, so the order of the add calls above is the
        ' order the user sees.
        cb.Bind(combo)

        CriaComboUF = True
    End Function

    ''' <summary>
    ''' Checks UF against the 27 state codes. Unlike CriaComboUF it has no EX or SU, so those combo
    ''' choices and the blank entry return False here. The lookup is case-sensitive, so "sp" is
    ''' rejected.
    ''' </summary>
    Public Function ValidaUF(ByVal UF As String) As Boolean
        ValidaUF = False
        Dim dicBD As New Dictionary(Of String, String)
        dicBD.Add("SP", "SP")
        dicBD.Add("RJ", "RJ")
        dicBD.Add("MG", "MG")
        dicBD.Add("ES", "ES")
        dicBD.Add("RS", "RS")
        dicBD.Add("PR", "PR")
        dicBD.Add("SC", "SC")
        dicBD.Add("BA", "BA")
        dicBD.Add("PE", "PE")
        dicBD.Add("AL", "AL")
        dicBD.Add("SE", "SE")
        dicBD.Add("RN", "RN")
        dicBD.Add("PI", "PI")
        dicBD.Add("MA", "MA")
        dicBD.Add("PB", "PB")
        dicBD.Add("CE", "CE")
        dicBD.Add("AM", "AM")
        dicBD.Add("PA", "PA")
        dicBD.Add("TO", "TO")
        dicBD.Add("RO", "RO")
        dicBD.Add("RR", "RR")
        dicBD.Add("AC", "AC")
        dicBD.Add("AP", "AP")
        dicBD.Add("MT", "MT")
        dicBD.Add("MS", "MS")
        dicBD.Add("GO", "GO")
        dicBD.Add("DF", "DF")
        ' On a miss the function falls through with the False set at the top.
        If dicBD.ContainsKey(UF) Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shows the DisplayExportExcel2 dialog, which receives the grid and the target file name and
    ''' performs the export; the two optional flags are not read. Any error is shown in a message
    ''' box instead of being passed to the caller.
    ''' </summary>
    Public Sub ExportToExcel(ByVal dgvName As DataGridView, ByVal Filename As String, Optional ByVal Filler1 As Boolean = False, Optional ByVal Filler2 As Boolean = False)
        Try
            Dim display As New DisplayExportExcel2
            display.dgvName = dgvName
            display.Filename = Filename
            display.ShowDialog()

        Catch ex As Exception
            MsgBox("Problema Não Identificado. Mensagem original:" & vbNewLine & _
                   ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Runs on success and on failure, forcing a collection and waiting for finalizers once
            ' the dialog has closed.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try


    End Sub
    ''' <summary>
    ''' Exports a grid to Excel either by copying it to the clipboard and pasting into a new
    ''' workbook, or cell by cell through the DisplayExportExcel dialog. UsarClipBoard True selects
    ''' the cell-by-cell dialog and False selects the clipboard paste. So passing
    ''' OpcaoPorClipBoardPossivel False, or answering No to the question, skips the clipboard.
    ''' </summary>
    Public Sub OLD_ExportToExcel(ByVal dgvName As DataGridView, ByVal Filename As String, Optional ByVal OpcaoPorClipBoardPossivel As Boolean = True, Optional ByVal msgClipboard As Boolean = True)
        Dim xlapp As New Excel.Application
        Dim xlWorkbook As Excel.Workbook
        Dim xlWorksheet As Excel.Worksheet

        Dim cellColumnIndex As Integer

        Dim UsarClipBoard As Boolean = False

        If Not OpcaoPorClipBoardPossivel Then
            UsarClipBoard = True
        Else
            If msgClipboard Then
                If MsgBox("Deseja Exportar via Clipboard ?" & vbNewLine & vbNewLine & _
                  "ATENÇÂO: Via Clipboard é necessário ter memória suficiente para o volume a ser exportado", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                    UsarClipBoard = True
                End If
            Else
                UsarClipBoard = False
            End If
        End If

        If Not UsarClipBoard Then
            Dim MultSelect As Boolean
            Dim SelectMode As DataGridViewSelectionMode

            ' The grid's selection settings are saved because selecting all rows below changes
            ' them; the Catch retry path and the Finally block put them back.
            SelectMode = dgvName.SelectionMode
            MultSelect = dgvName.MultiSelect
            Try

                ' With zero or one row selected, every row is selected so GetClipboardContent
                ' copies the whole grid. With two or more rows selected, only those rows are
                ' exported.
                If dgvName.SelectedRows.Count = 0 Or dgvName.SelectedRows.Count = 1 Then
                    dgvName.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    dgvName.MultiSelect = True
                    For cellColumnIndex = 0 To dgvName.Rows.Count - 1
                        dgvName.Rows(cellColumnIndex).Selected = True
                    Next
                End If

                ' Header text is included so the pasted sheet starts with the column titles.
                dgvName.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Try
                    Clipboard.Clear()
                    Clipboard.SetDataObject(dgvName.GetClipboardContent)
                Catch Ex As Exception
                    ' An out-of-memory failure is shown as its own message and any other clipboard
                    ' error gets a prefix. Either way Excel is closed and the sub exits, and the
                    ' Finally block still restores the grid.
                    If Ex.Message.ToUpper.IndexOf("OutOfMemory".ToUpper) >= 0 Then
                        MsgBox(Ex.Message)
                    Else
                        MsgBox("Erro no Clipboard: " & Ex.Message)
                    End If
                    xlapp.Quit()
                    Exit Sub
                End Try

                xlWorkbook = xlapp.Workbooks.Add
                xlWorksheet = xlWorkbook.Worksheets(1)

                ' Paste puts the clipboard content at the active cell of the new workbook's first
                ' sheet.
                xlWorksheet.Paste()
                xlWorksheet.Columns.EntireColumn.AutoFit()
                xlWorksheet.Rows.EntireColumn.AutoFit()
                xlWorksheet.Cells.EntireColumn.WrapText = False
                xlWorksheet.Cells.EntireRow.WrapText = False
                xlWorksheet.Columns.AutoFit()
                ' A blank file name leaves the workbook open in a visible Excel for the user to
                ' save. Otherwise the workbook is saved, closed and Excel quits.
                If Not Filename.Trim.Length = 0 Then
                    ' A name containing ".CSV" anywhere, in any case, is saved in Windows CSV
                    ' format; other names use Excel's default SaveAs format.
                    If Filename.Trim.ToUpper.IndexOf(".CSV") >= 0 Then
                        xlWorkbook.SaveAs(Filename, _
                                          Excel.XlFileFormat.xlCSVWindows, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Excel.XlSaveAsAccessMode.xlNoChange, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value)
                    Else
                        xlWorkbook.SaveAs(Filename, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Excel.XlSaveAsAccessMode.xlNoChange, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value, _
                                          Missing.Value)
                    End If
                    xlWorkbook.Close()
                    xlapp.Quit()
                Else
                    xlapp.Visible = True
                End If
            Catch ex As System.Runtime.InteropServices.ExternalException
                xlapp.DisplayAlerts = False
                xlapp.Quit()
                If MsgBox("Operação via Clipboard não Foi Possível!" & vbNewLine & vbNewLine & _
                    "Deseja Exportar Célula por Célula?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                    Exit Sub
                End If
                UsarClipBoard = True
                dgvName.SelectionMode = SelectMode
                dgvName.MultiSelect = MultSelect
                OLD_ExportToExcel(dgvName, Filename, False)
            Finally

                ' Drops the references to the Excel objects and forces a collection so finalizers
                ' can run. The grid's selection mode and multi-select flag are restored here
                ' whichever way the clipboard branch ends.
                xlWorksheet = Nothing
                xlWorkbook = Nothing
                xlapp = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
                dgvName.SelectionMode = SelectMode
                dgvName.MultiSelect = MultSelect
            End Try
        Else
            'exportação via cells.values
            Try
                ' DisplayExportExcel receives the grid and file name and does the export while it
                ' is shown modally.
                Dim display As New DisplayExportExcel
                display.dgvName = dgvName
                display.Filename = Filename
                display.ShowDialog()
            Catch ex As Exception
                MsgBox("Problema Não Identificado. Mensagem original:" & vbNewLine & _
                    ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Finally
                ' The Excel instance created at the top is not used in this branch and is quit
                ' here.
                xlapp.Quit()
                xlWorksheet = Nothing
                xlWorkbook = Nothing
                xlapp = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Looks up an inbox under a centralizer in the central database and rejects it when it is
    ''' missing or not active. Otherwise it returns the inbox's feature flags and start dates
    ''' through the ByRef parameters. Returns True on success; errors become a message box or an
    ''' exception depending on MostarMsgBox.
    ''' </summary>
    Public Function VerificaBloqueioPermissoes(ByVal ConnectionStringDB2 As String, _
                                               ByVal IDCentralizador As String, _
                                               ByVal CaixaEntrada As String, _
                                               ByVal MostarMsgBox As Boolean, _
                                               ByRef BAK As String, _
                                               ByRef PRD As String, _
                                               ByRef INTE As String, _
                                               ByRef GCD As String, ByRef SPK As String, _
                                               ByRef OrigemCliente As String, _
                                               ByRef TSPED As String, _
                                               ByRef WSProducaoPRD As String, _
                                               ByRef INTENativ As String, _
                                               ByRef NFCSAT As String, _
                                               ByRef INV As String, _
                                               ByRef TipoClienteGestaoEmalote As String, _
                                               ByRef DataInicioEnvioXML As String, _
                                               ByRef DataInicioEnvioECF As String, _
                                               ByRef DataInicioEnvioNFCSAT As String, _
                                               ByVal MySettingsEstaServidorHistorico As String, _
                                               ByRef DiasVencerCertificadoDigital As String) As Boolean
        ' The flags are cleared first so a failed lookup leaves them empty. The three start dates
        ' and DiasVencerCertificadoDigital are not cleared and keep the caller's values unless
        ' they are set below.
        VerificaBloqueioPermissoes = False
        BAK = ""
        PRD = ""
        INTE = ""
        GCD = ""
        SPK = ""
        OrigemCliente = ""
        TSPED = ""
        WSProducaoPRD = ""
        INTENativ = ""
        NFCSAT = ""
        INV = ""
        TipoClienteGestaoEmalote = ""

        'Verifica Pelos Comandos
        If CaixaEntrada.Trim.Length = 0 Then
            'mensagem já é dada na digitação da Caixa de Entrada
            Return True
        End If

        'verifica a partir da Central

        Dim dbconFin5C As New OleDbConnection
        Dim dbcomFin5C As New OleDbCommand
        Dim dbrFin5C As OleDbDataReader
        Dim Sql As String

        ' The connection is created for each call and closed in the Finally block.
        dbconFin5C.ConnectionString = ConnectionStringDB2
        dbcomFin5C.Connection = dbconFin5C

        Try
            If dbconFin5C.State = ConnectionState.Closed Then dbconFin5C.Open()

            ' The isnull defaults in the query turn NULL flag columns into 'N' or an empty string
            ' before they reach the reader.
            Sql = "select status,"

            Sql += "DataLimiteAssinatura,"
            Sql += "BAK, PRD, INTE = isnull(INTE,'N'), OrigemCliente = isnull(OrigemCliente,''), "
            Sql += "GCD = isnull(GCD,'N'), GCDDataValidade, SPK = isnull(SPK,'N'),"
            Sql += "TSPED = isnull(TSPED,'N'), INTENativ = isnull(INTENativ,'N'),"
            Sql += "NFC = isnull(NFC,'N'),"
            Sql += "INV = isnull(INV,'N'),"
            Sql += "TipoClienteGestaoEmalote = isnull(TipoClienteGestaoEmalote,''),"
            Sql += "WSProducao = isnull(WSProducao,'N'),"
            Sql += "WSProducaoPRD = isnull(WSProducaoPRD,'N'),"

            Sql += "DataInicioEnvioXML,"
            Sql += "DataInicioEnvioECF,"
            Sql += "DataInicioEnvioNFCSAT,"
            Sql += "Agora = GetDate()"
            Sql += " from TORROREXCaixaEntrada e WITH (NOLOCK)"
            ' OleDb binds '?' placeholders by position, so the centralizer must be added before
            ' the inbox identifier.
            Sql += " where e.Centralizador = ?"
            Sql += " and   e.Identificacao = ?"
            dbcomFin5C.CommandText = Sql
            dbcomFin5C.Parameters.Clear()
            dbcomFin5C.Parameters.AddWithValue("?", IDCentralizador)
            dbcomFin5C.Parameters.AddWithValue("?", CaixaEntrada)
            dbrFin5C = dbcomFin5C.ExecuteReader()
            ' A missing row raises an exception, which the Catch below handles like any other
            ' error.
            If Not dbrFin5C.Read Then
                Throw New Exception("Caixa de Entrada Inexistente no Centralizador Selecionado. Entre em contato com o Suporte Técnico!")
            End If

            ' Only status A or H is accepted; any other status passes only when the server-history
            ' setting is "S".
            If dbrFin5C.Item("Status").ToString.Trim <> "A" And dbrFin5C.Item("Status").ToString.Trim <> "H" Then
                If Not MySettingsEstaServidorHistorico = "S" Then
                    'NO MYSETTINGS SERÁ INDICADO 'S' SE ESTE SERVIDORHISTORICO
                    Throw New Exception("Caixa de Entrada Não Está Com o Contrato Ativo para Operar por este Centralizador!")
                End If
            End If

            BAK = dbrFin5C.Item("BAK").ToString.Trim
            PRD = dbrFin5C.Item("PRD").ToString.Trim
            INTE = dbrFin5C.Item("INTE").ToString.Trim
            GCD = dbrFin5C.Item("GCD").ToString.Trim
            SPK = dbrFin5C.Item("SPK").ToString.Trim
            TSPED = dbrFin5C.Item("TSPED").ToString.Trim
            WSProducaoPRD = dbrFin5C.Item("WSProducaoPRD").ToString.Trim
            INTENativ = dbrFin5C.Item("INTENativ").ToString.Trim

            OrigemCliente = dbrFin5C.Item("OrigemCliente").ToString.Trim

            NFCSAT = dbrFin5C.Item("NFC").ToString.Trim
            INV = dbrFin5C.Item("INV").ToString.Trim

            TipoClienteGestaoEmalote = dbrFin5C.Item("TipoClienteGestaoEmalote").ToString.Trim

            ' isnull in the query only covers NULL, so columns holding blank text are also mapped
            ' to 'N' here.
            SPK = IIf(SPK.Trim.Length = 0, "N", SPK) 'TEM CLIENTES QUE ESTÁ EM BRANCO 04/2016
            GCD = IIf(GCD.Trim.Length = 0, "N", GCD) 'TEM CLIENTES QUE ESTÁ EM BRANCO 04/2016
            INV = IIf(INV.Trim.Length = 0, "N", INV) 'TEM CLIENTES QUE ESTÁ EM BRANCO 12/2018
            WSProducaoPRD = IIf(WSProducaoPRD.Trim.Length = 0, "N", WSProducaoPRD) 'TEM CLIENTES QUE ESTÁ EM BRANCO 04/2016

            ' Dates are passed back as text in yyyy/MM/dd form, and only when the column is not
            ' NULL.
            If Not IsDBNull(dbrFin5C.Item("DataInicioEnvioXML")) Then
                DataInicioEnvioXML = Format(dbrFin5C.Item("DataInicioEnvioXML"), "yyyy/MM/dd")
            End If
            If Not IsDBNull(dbrFin5C.Item("DataInicioEnvioECF")) Then
                DataInicioEnvioECF = Format(dbrFin5C.Item("DataInicioEnvioECF"), "yyyy/MM/dd")
            End If
            If Not IsDBNull(dbrFin5C.Item("DataInicioEnvioNFCSAT")) Then
                DataInicioEnvioNFCSAT = Format(dbrFin5C.Item("DataInicioEnvioNFCSAT"), "yyyy/MM/dd")
            End If

            ' The result is set to True before the optional certificate lookup, so an error there
            ' reaches the Catch with True already set. With MostarMsgBox True the function then
            ' returns True after showing the message.
            VerificaBloqueioPermissoes = True
            dbrFin5C.Close()

            ' The caller requests the certificate check by passing "RETORNAR" in
            ' DiasVencerCertificadoDigital. The value is then cleared and filled only if a
            ' certificate falls within the window.
            If DiasVencerCertificadoDigital = "RETORNAR" Then
                DiasVencerCertificadoDigital = ""
                ' The batch stores, in a temporary table, the days to expiry of the certificate
                ' with the latest end date, and returns it only when it is between -10 and 15. For
                ' example, a certificate expiring in 20 days returns no row and leaves an empty
                ' string, while one that expired 5 days ago returns "-5".
                Sql = "select top 1 DiasVencer = datediff(day, GETDATE(), DataFinalValidade ) into #c from TORROREXCertificadosPublicosClientes with (NOLOCK)"
                Sql += " where CaixaEntrada = ?"
                Sql += " order by  DataFinalValidade desc "
                Sql += " select * from #c WITH (NOLOCK) where   DiasVencer between -10 and 15"
                dbcomFin5C.CommandText = Sql
                dbcomFin5C.Parameters.Clear()
                ' Only the first eight characters of the inbox identifier are matched against
                ' CaixaEntrada in the certificate table.
                dbcomFin5C.Parameters.AddWithValue("?", Mid(CaixaEntrada, 1, 8))
                dbrFin5C = dbcomFin5C.ExecuteReader()
                If dbrFin5C.Read() Then
                    DiasVencerCertificadoDigital = dbrFin5C.Item("DiasVencer").ToString.Trim
                End If
                dbrFin5C.Close()
            End If

        Catch ex As Exception
            ' With MostarMsgBox False the error is rethrown with a prefixed message, so callers
            ' without a UI receive it as an exception and no value is returned.
            Dim Msg As String = "Mensagem de Processamento: " & ex.Message
            If MostarMsgBox Then
                MsgBox(Msg, MsgBoxStyle.Exclamation, "MENSAGEM")
            Else 'quando vem da carga de dados expbd2internet
                Throw New Exception(Msg)
            End If
            Exit Function
        Finally
            ' Closes the connection on every path, including after a rethrow.
            If dbconFin5C.State = ConnectionState.Open Then dbconFin5C.Close()
        End Try
    End Function
    ''' <summary>
    ''' Chooses the OLE DB provider from the file path: a path containing ".ACCDB" in any case gets
    ''' the ACE provider and any other path the Jet provider. Only the Provider part is returned, so
    ''' the caller adds the data source.
    ''' </summary>
    Public Function TrazProviderAccess(ByVal PathMDB As String) As String
        'Driver do Office Professional Plus 2010 (64 bits) 'Microsoft.ACE.OLEDB.12.0
        'Para Instalar, vá no site da microsoft e baixe "Driver do Mecanismo de Banco de Dados do 2007 Office System" 
        If PathMDB.ToUpper.IndexOf(".ACCDB") >= 0 Then
            Return "Provider=Microsoft.ACE.OLEDB.12.0"
        Else
            Return "Provider=Microsoft.Jet.OLEDB.4.0"
        End If
    End Function

    ''' <summary>
    ''' Checks one line of a fixed-width file by its three-character record type, requiring an exact
    ''' length for most types, and marks the types seen in the ByRef flags. The flags are only ever
    ''' set to True, so a caller passing the same variables for every line collects which types
    ''' appeared.
    ''' </summary>
    Public Function TamanhoRegistroOK(ByVal Registro As String, _
                                        ByRef TotalVendaBruta As String, _
                                        ByRef tE01 As Boolean, _
                                        ByRef tE02 As Boolean, _
                                        ByRef tE12 As Boolean, _
                                        ByRef tE13 As Boolean, _
                                        ByRef tE14 As Boolean, _
                                        ByRef tE15 As Boolean, _
                                        ByRef tE16 As Boolean, _
                                        ByRef tE19 As Boolean, _
                                        ByRef tE20 As Boolean, _
                                        ByRef tE21 As Boolean) As Boolean
        ' The local Len hides the VB function of the same name, so the library call is written out
        ' in full.
        Dim Len As Integer
        TamanhoRegistroOK = False
        Len = Microsoft.VisualBasic.Len(Registro)

        If Microsoft.VisualBasic.Left(Registro, 3) = "E00" Then
            If Not Len = 297 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E01" Then
            ' Each flag is set before the length test, so a record of the right type but the wrong
            ' length is still marked as seen while the function returns False.
            tE01 = True
            If Not Len = 166 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E02" Then
            tE02 = True
            If Not Len = 272 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E12" Then
            tE12 = True
            If Not Len = 101 Then
                Exit Function
            End If
            ' TotalVendaBruta is taken only from an E12 record of the correct length: the 14
            ' characters from position 87, ending at position 100 of its 101.
            TotalVendaBruta = Mid(Registro, 87, 14)
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E13" Then
            tE13 = True
            If Not Len = 72 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E14" Then
            tE14 = True
            If Not Len = 191 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E15" Then
            tE15 = True
            If Not Len = 267 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E16" Then
            tE16 = True
            If Not Len = 90 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E19" Then
            ' E19 and E20 records are accepted at any length.
            tE19 = True
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E20" Then
            tE20 = True
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "E21" Then
            tE21 = True
            If Not Len = 106 Then
                Exit Function
            End If
        ElseIf Microsoft.VisualBasic.Left(Registro, 3) = "EAD" Then
            If Not Len = 259 Then
                Exit Function
            End If
        Else
            ' Any other record type passes at any length except zero, so an empty line is the only
            ' unknown record rejected.
            If Len = 0 Then
                Exit Function
            End If
        End If

        TamanhoRegistroOK = True

    End Function

    ''' <summary>
    ''' Wraps ConsisteInscricaoEstadual: code 0 passes, 1 fails without a message, and 2 or any
    ''' other code fails with a message. Any exception from the call makes the function return True,
    ''' so the check is skipped rather than blocking the user.
    ''' </summary>
    Public Function ValidaIE(ByVal Insc As String, ByVal UF As String) As Boolean
        ValidaIE = False
        Dim retorno As Integer = 0

        Try
            retorno = ConsisteInscricaoEstadual(Insc, UF)
            If retorno = 0 Then
                'Inscrição correta!
            ElseIf retorno = 1 Then
                'Inscricao incorreta!
                Exit Function
            ElseIf retorno = 2 Then
                MsgBox("Parâmetros inválidos para Inscrição Estadual", MsgBoxStyle.Information, "MENSAGEM")
                Exit Function
            Else
                MsgBox("Retorno desconhecido para Inscrição Estadual", MsgBoxStyle.Information, "MENSAGEM")
                Exit Function
            End If
            ValidaIE = True
        Catch ex As Exception
            'fica por conta do usuário o que fazer caso não ache a DLL

            ValidaIE = True
        End Try
    End Function

    ''' <summary>
    ''' Shows a fixed warning that a send without errors only means the configured mail provider
    ''' accepted the request, not that the message reached the recipient.
    ''' </summary>
    Public Sub MostraMensagemAtencaoEnvioEmail()
        Dim msg As String = ""
        msg = "ATENÇÃO: O Envio do Email é feito com Base nas Informações Configuradas na Tela de Parametros da Nota Fiscal Mod. 1 e NF-e."
        msg += vbNewLine & "Se não ocorrer nenhuma mensagem de Erro que seja apresentada aqui nesta tela quanto a impossibilidade de enviar o Email, " & _
                                                                "isto significa que o TORROREXMonitor conseguiu enviar a SOLICITAÇÃO de entrega de Email ao seu provedor Configurado."
        msg += vbNewLine & vbNewLine & "Sendo uma Solicitação, significa que não é garantia de que o Email chegue ao Destinatário considerando que: "
        msg += vbNewLine & " -> Eventualmente Provedores/Servidores de Email Bloqueiam a Transmissão de Email através de Ferramentas chamadas 'Anti-Span';"
        msg += vbNewLine & " -> Efetuam entregas de Email somente após confirmação da Origem do Remetente através de uma mensagem de Email Específica;"
        msg += vbNewLine & " -> Consideram XML como sendo virus ou anexo potencialmente perigoso e não efetuam a Entrega da Mensagem."
        msg += vbNewLine & vbNewLine & "A RESPONSABILIDADE PELA ENTREGA EFETIVA do Email ao destinatário é do Seu Provedor/Servidor de Email Configurado e/ou do Serviço de Email do Provedor/Servidor do Destinatário."

        MsgBox(msg, MsgBoxStyle.Exclamation, "MENSAGEM")
    End Sub

    ''' <summary>
    ''' Builds the acceptance record XML by string concatenation: the alert shown, a fixed SIM
    ''' answer, the login, the local date and time, and the original web service response. The three
    ''' caller-supplied texts pass through SecurityElement.Escape so characters such as &lt; and
    ''' &amp; do not break the markup.
    ''' </summary>
    Public Function MontaXMLValidacaoResponsabilidade(ByVal msgAlertaNaoRegular As String, _
                                                      ByVal MySettingsUsuarioLogin As String, _
                                                      ByVal MensagemResposta As String) As String
        Dim str As String = ""
        str = "<?xml version=" & ChrW(34) & "1.0" & ChrW(34) & " encoding=" & ChrW(34) & "utf-8" & ChrW(34) & "?>"
        str += "<ModalidadeNaoRegular>"
        str += "<Alerta>Operacao Efetuada sob a Modalidade Nao Regular com a Responsabilidade Assumida pelo Usuário/Login nesta Data/Hora Mediante Mensagem e Resposta de Aceite Abaixo Apresentada</Alerta>"
        ' Line breaks in the alert are turned into spaces before escaping, so the element holds a
        ' single line.
        str += "<MensagemApresentada>" & System.Security.SecurityElement.Escape(msgAlertaNaoRegular.Replace(vbNewLine, " ")) & "</MensagemApresentada>"
        str += "<RespostaMensagemApresentada>SIM</RespostaMensagemApresentada>"
        str += "<Login>" & System.Security.SecurityElement.Escape(MySettingsUsuarioLogin) & "</Login>"
        ' The timestamp uses the local clock in day/month/year order with 24-hour time.
        str += "<DataHora>" & Format(Now, "dd/MM/yyyy HH:mm:ss") & "</DataHora>"
        str += "<RespostaOriginalWebServicesSefaz>" & System.Security.SecurityElement.Escape(MensagemResposta) & "</RespostaOriginalWebServicesSefaz>"
        str += "</ModalidadeNaoRegular>"
        Return str
    End Function

End Class
