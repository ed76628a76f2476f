' Reads tax settings and the economic group for one inbox from the RFDCaixaEntrada table over OLE
' DB, appends timestamped lines to a daily log file, and fills Windows Forms combo boxes with
' fixed code tables or with CFOP rows read from RFDCfop. Each database method opens its own
' connection from the connection string it is given, reads through a data reader and closes the
' connection in its Finally block, so no connection state is shared between calls. The combo
' builders either add plain strings to a ComboBox or load a ComboItem with text/value pairs and
' bind it to whichever target argument is not Nothing. Errors are handled differently per method:
' some show a message box, some rethrow a wrapped exception, and RecuperaFlagsTributarias chooses
' between these by its Silencioso flag.
Imports System
Imports System.IO
Imports System.Security.AccessControl
Imports System.Net.Mail
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' Returns the inbox's tax flags through the ByRef arguments. With Silencioso True, failures
    ''' are rethrown with the prefix "Aviso do Banco de Dados: "; otherwise they are shown in a
    ''' message box and the method returns with whatever outputs were already set.
    ''' </summary>
    Public Sub RecuperaFlagsTributarias(ByVal ConnectionStringCENTRALIZADOR As String, _
    ByVal CaixaEntrada As String, ByRef RegimeTributario As String, ByRef IndAtiv As String, _
    ByRef UF As String, ByRef CaixaEntradaBaseRelacionaProduto As String, _
    ByRef Perfil As String, ByRef RegimeEspecialICMS As String, _
    ByRef RegimeEspecialICMSDePara As String, ByRef RegimeEspecialICMS2 As String _
    , ByRef RegimeBenefEspICMS As String, ByRef CodContribuicao As String, _
    ByVal Silencioso As Boolean, ByRef VincularCaixaEntradaProdutosCB As String)
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim SQLSelect, RegimeTributarioAUX As String
        ' Every output is reset first, so callers see empty strings when the row is missing, the
        ' flags are not configured, or an error occurs before the fields are read.
        RegimeTributario = ""
        IndAtiv = ""
        RegimeEspecialICMS = ""
        RegimeEspecialICMSDePara = ""
        RegimeEspecialICMS2 = ""
        RegimeBenefEspICMS = ""
        CodContribuicao = ""
        UF = ""
        CaixaEntradaBaseRelacionaProduto = ""
        Perfil = ""
        VincularCaixaEntradaProdutosCB = ""

        conn.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = conn
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()

            RegimeTributarioAUX = ""
            SQLSelect = "select * from RFDCaixaEntrada WITH (nolock)"
            SQLSelect += " where Identificacao = ?"
            cmd.CommandText = SQLSelect
            ' OLE DB binds ? placeholders by position, so the name here is only a label; a Nothing
            ' inbox is sent as an empty string.
            cmd.Parameters.AddWithValue("Identificacao", If(CaixaEntrada, ""))
            Reader = cmd.ExecuteReader

            ' A missing row becomes an exception so it goes through the same Silencioso handling
            ' as database errors below.
            If Not Reader.Read Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            End If

            ' If either OptanteSimplesNacional or IndAtiv is blank, nothing is read and every
            ' output stays empty. This warning is a message box even when Silencioso is True.
            If Reader("OptanteSimplesNacional").ToString.Trim.Length = 0 Or _
            (Reader("IndAtiv").ToString.Trim.Length = 0) Then
                MsgBox("Caixa de Entrada sem Indicador de Atividade Sefaz Configurado!", MsgBoxStyle.Exclamation, "ERRO")
            Else
                RegimeTributarioAUX = Reader("OptanteSimplesNacional").ToString.Trim
                RegimeTributario = Reader("RegimeTributario").ToString.Trim
                IndAtiv = Reader("IndAtiv").ToString.Trim
                RegimeEspecialICMS = Reader("RegimeEspecialICMS").ToString.Trim

                ' A blank RegimeEspecialICMSDePara defaults to "N". A non-blank value is passed
                ' through unchanged.
                If Reader("RegimeEspecialICMSDePara").ToString.Trim.Length = 0 Then
                    RegimeEspecialICMSDePara = "N"
                Else
                    RegimeEspecialICMSDePara = Reader("RegimeEspecialICMSDePara").ToString.Trim
                End If

                RegimeEspecialICMS2 = Reader("RegimeEspecialICMS2").ToString.Trim
                RegimeBenefEspICMS = Reader("RegimeBenefEspICMS").ToString.Trim
                CodContribuicao = Reader("CodContribuicao").ToString.Trim
                UF = Reader("UF").ToString.Trim
                Perfil = Reader("Perfil").ToString.Trim
                CaixaEntradaBaseRelacionaProduto = Reader("CaixaEntradaBaseRelacionaProduto").ToString.Trim
                VincularCaixaEntradaProdutosCB = Reader("VincularCaixaEntradaProdutosCB").ToString.Trim

                ' Only an exact "S" survives here; any other value, including lowercase "s" or an
                ' empty string, becomes "N". The same rule is applied to
                ' VincularCaixaEntradaProdutosCB below.
                If RegimeBenefEspICMS <> "S" Then
                    RegimeBenefEspICMS = "N"
                End If

                If VincularCaixaEntradaProdutosCB <> "S" Then
                    VincularCaixaEntradaProdutosCB = "N"
                End If


            End If
            Reader.Close()

            ' OptanteSimplesNacional overrides the RegimeTributario column unless it is "3". For
            ' example, "1" with a column value of "N" yields "S", while "3" keeps the column
            ' value. The override is skipped when the flags were blank, because
            ' RegimeTributarioAUX was never filled.
            If Not (RegimeTributarioAUX.Trim.Length = 0) Then
                If (RegimeTributarioAUX <> "3") Then
                    RegimeTributario = "S"
                End If
            End If

        Catch My_Exception As OleDbException
            If Silencioso Then
                Throw New Exception("Aviso do Banco de Dados: " + My_Exception.Message)
            Else
                MsgBox("Aviso do Banco de Dados: " + My_Exception.Message, vbCritical + vbOKOnly, "MENSAGEM")
            End If
        Catch My_Exception As Exception
            ' This branch also receives the "not found" exception thrown above, so in silent mode
            ' that message carries the database-warning prefix too.
            If Silencioso Then
                Throw New Exception("Aviso do Banco de Dados: " + My_Exception.Message)
            Else
                MsgBox(My_Exception.Message, vbCritical + vbOKOnly, "MENSAGEM")
            End If
        Finally
            ' The connection is closed on success and on failure alike. The reader is closed
            ' explicitly only on the success path.
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the trimmed GrupoEconomico of the inbox, or an empty string when no row matches. Any
    ''' failure is rethrown as a new exception prefixed with "Aviso do Banco de Dados: " instead of
    ''' being shown to the user.
    ''' </summary>
    Public Sub RecuperaGrupoEconomico(ByVal ConnectionStringCENTRALIZADOR As String, ByVal CaixaEntrada As String, ByRef GrupoEconomico As String)
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim SQLSelect As String

        GrupoEconomico = ""
        conn.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = conn
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            SQLSelect = "select * from RFDCaixaEntrada WITH (nolock)"
            SQLSelect += " where Identificacao = ?"
            cmd.CommandText = SQLSelect
            cmd.Parameters.AddWithValue("Identificacao", If(CaixaEntrada, ""))
            Reader = cmd.ExecuteReader

            If Reader.Read Then
                GrupoEconomico = Reader("GrupoEconomico").ToString.Trim
            End If

            Reader.Close()
        Catch My_Exception As OleDbException
            Throw New Exception("Aviso do Banco de Dados: " + My_Exception.Message)
        Catch My_Exception As Exception
            Throw New Exception("Aviso do Banco de Dados: " + My_Exception.Message)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Appends one line to a per-day log file under a LogOperacao folder in the application base
    ''' directory. Arquivo, CaixaEntrada and SufixoNomeArquivoLog are trimmed before the Try block,
    ''' so passing Nothing for any of them raises an error outside the handler.
    ''' </summary>
    Public Sub NovaGravaLogOperacao(ByVal Arquivo As String, ByVal CaixaEntrada As String, ByVal SufixoNomeArquivoLog As String, ByVal Mensagem As String)
        Dim ThreadID As Integer
        Dim Append, NomeArquivo, MensagemLog As String

        ThreadID = System.Threading.Thread.CurrentThread.ManagedThreadId
        ' The resulting line reads "<local time> -> ThreadID: n -> Programa: <product> -> Msg:
        ' (Arquivo: a) (CaixaEntrada: c) <message>". Each parenthesised part is present only when
        ' its argument is not blank.
        MensagemLog = My.Computer.Clock.LocalTime.ToString
        MensagemLog += " -> ThreadID: " + CStr(ThreadID)
        MensagemLog += " -> Programa: " + My.Application.Info.ProductName
        MensagemLog += " -> Msg: "
        Append = ""
        If Not (Arquivo.Trim.Length = 0) Then
            Append += "(Arquivo: " + Arquivo + ") "
        End If
        If Not (CaixaEntrada.Trim.Length = 0) Then
            Append += "(CaixaEntrada: " + CaixaEntrada + ") "
        End If
        MensagemLog += Append + Mensagem
        Try
            Dim StrPath As String = System.AppDomain.CurrentDomain.BaseDirectory + "LogOperacao"
            If Not IO.Directory.Exists(StrPath) Then
                System.IO.Directory.CreateDirectory(StrPath)
            End If
            ' The file name is the product name, then "-" and the current date as yyyy-MM-dd, then
            ' "_" and the suffix when one is given, then ".log". A new file therefore starts each
            ' day and for each suffix.
            NomeArquivo = StrPath + "\" + My.Application.Info.ProductName
            NomeArquivo += "-" + Strings.Format(Now, "yyyy-MM-dd")
            If Not (SufixoNomeArquivoLog.Trim.Length = 0) Then
                NomeArquivo += "_" + SufixoNomeArquivoLog
            End If
            NomeArquivo += ".log"
            ' Append mode with AppendData rights writes at the end of the file, and
            ' FileShare.ReadWrite lets other threads or processes keep the same file open. Each
            ' call opens, writes, flushes and closes the file, so no handle is held between calls.
            Dim fs As New FileStream(NomeArquivo, FileMode.Append, FileSystemRights.AppendData, FileShare.ReadWrite, 4096, FileOptions.None)
            Dim sw As New StreamWriter(fs)
            sw.WriteLine(MensagemLog)
            sw.Flush()
            sw.Close()
        Catch myerror As Exception
            ' Only the message of the original error is kept in the exception passed to the
            ' caller.
            Throw New Exception(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the nine goods-origin entries, each with its leading digit 0 to 8 as the value. They
    ''' are bound to the grid column if one is given, otherwise to the ComboBox, and nothing is
    ''' bound when both are Nothing. There is no Try block, so a ComboItem failure propagates;
    ''' otherwise the function returns True.
    ''' </summary>
    Public Function CriaComboOrigemMercadoria(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox) As Boolean
        Dim mComboItem As ComboItem
        CriaComboOrigemMercadoria = False

        mComboItem = New ComboItem

        mComboItem.add("0 - Nacional, exceto 3,4,5 e 8", "0")
        mComboItem.add("1-Imp.direta", "1")
        mComboItem.add("2-Imp.Adquirida Merc.Interno", "2")
        mComboItem.add("3-Nac.Conteúdo Imp > 40% e <= 70%", "3")
        mComboItem.add("4-Nac.Conf. D/Lei 288/67", "4")
        mComboItem.add("5-Nac.Contéudo Imp < 40%", "5")
        mComboItem.add("6-Imp.direta sem smiliar Camex ", "6")
        mComboItem.add("7-Imp.Adq. Merc.Interno sem smiliar Camex ", "7")
        mComboItem.add("8-Nac.Conteúdo Imp > 70%", "8")

        If Not (combogrid Is Nothing) Then
            mComboItem.BindComboBoxCell(combogrid)
        Else
            If Not (combobox Is Nothing) Then
                mComboItem.Bind(combobox)
            End If
        End If

        CriaComboOrigemMercadoria = True
    End Function
    ''' <summary>
    ''' Fills the code table either as plain strings in the ComboBox, or as a ComboItem with
    ''' two-digit values when no ComboBox is given. The ComboBox wins whenever it is not Nothing,
    ''' and combogrid and comboedit are then ignored.
    ''' </summary>
    Public Function CriaTabela_437(ByRef combo As ComboBox, ByRef combogrid As DataGridViewComboBoxColumn, _
    ByRef comboedit As DataGridViewComboBoxEditingControl, ByVal PrimeiroBranco As Boolean, _
    Optional ByVal RegistroPVA As String = "") As Boolean
        Dim mComboItem As ComboItem
        CriaTabela_437 = False
        If Not (combo Is Nothing) Then
            combo.Items.Clear()
            ' The blank first entry lets the user leave the field unselected. In the ComboItem
            ' branch it is added with empty text and an empty value.
            If PrimeiroBranco Then
                combo.Items.Add("")
            End If
            ' Register F130 allows only code 10. Any other RegistroPVA, including the default
            ' empty string, gets the full list from 01 to 18.
            If RegistroPVA = "F130" Then
                combo.Items.Add("10-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito com base no valor de aquisição).")
            Else
                combo.Items.Add("01-Aquisição de bens para revenda")
                combo.Items.Add("02-Aquisição de bens utilizados como insumo")
                combo.Items.Add("03-Aquisição de serviços utilizados como insumo")
                combo.Items.Add("04-Energia elétrica e térmica, inclusive sob a forma de vapor")
                combo.Items.Add("05-Aluguéis de prédios")
                combo.Items.Add("06-Aluguéis de máquinas e equipamentos")
                combo.Items.Add("07-Armazenagem de mercadoria e frete na operação de venda")
                combo.Items.Add("08-Contraprestações de arrendamento mercantil")
                combo.Items.Add("09-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito sobre encargos de depreciação")
                combo.Items.Add("10-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito com base no valor de aquisição).")
                combo.Items.Add("11-Amortização e Depreciação de edificações e benfeitorias em imóveis")
                combo.Items.Add("12-Devolução de Vendas Sujeitas à Incidência Não-Cumulativa")
                combo.Items.Add("13-Outras Operações com Direito a Crédito")
                combo.Items.Add("14-Atividade de Transporte de Cargas ? Subcontratação")
                combo.Items.Add("15-Atividade Imobiliária ? Custo Incorrido de Unidade Imobiliária")
                combo.Items.Add("16-Atividade Imobiliária ? Custo Orçado de unidade não concluída")
                combo.Items.Add("17-Atividade de Prestação de Serviços de Limpeza, Conservação e Manutenção ? vale-transporte, vale-refeição ou vale-alimentação, fardamento ou uniforme.")
                combo.Items.Add("18-Estoque de abertura de bens")
            End If
        Else
            mComboItem = New ComboItem
            If PrimeiroBranco Then
                mComboItem.add("", "")
            End If
            If RegistroPVA = "F130" Then
                mComboItem.add("10-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito com base no valor de aquisição).", "10")
            Else
                mComboItem.add("01-Aquisição de bens para revenda", "01")
                mComboItem.add("02-Aquisição de bens utilizados como insumo", "02")
                mComboItem.add("03-Aquisição de serviços utilizados como insumo", "03")
                mComboItem.add("04-Energia elétrica e térmica, inclusive sob a forma de vapor", "04")
                mComboItem.add("05-Aluguéis de prédios", "05")
                mComboItem.add("06-Aluguéis de máquinas e equipamentos", "06")
                mComboItem.add("07-Armazenagem de mercadoria e frete na operação de venda", "07")
                mComboItem.add("08-Contraprestações de arrendamento mercantil", "08")
                mComboItem.add("09-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito sobre encargos de depreciação", "09")
                mComboItem.add("10-Máquinas, equipamentos e outros bens incorporados ao ativo imobilizado (crédito com base no valor de aquisição).", "10")
                mComboItem.add("11-Amortização e Depreciação de edificações e benfeitorias em imóveis", "11")
                mComboItem.add("12-Devolução de Vendas Sujeitas à Incidência Não-Cumulativa", "12")
                mComboItem.add("13-Outras Operações com Direito a Crédito", "13")
                mComboItem.add("14-Atividade de Transporte de Cargas ? Subcontratação", "14")
                mComboItem.add("15-Atividade Imobiliária ? Custo Incorrido de Unidade Imobiliária", "15")
                mComboItem.add("16-Atividade Imobiliária ? Custo Orçado de unidade não concluída", "16")
                mComboItem.add("17-Atividade de Prestação de Serviços de Limpeza, Conservação e Manutenção ? vale-transporte, vale-refeição ou vale-alimentação, fardamento ou uniforme.", "17")
                mComboItem.add("18-Estoque de abertura de bens", "18")
            End If
            ' Without a ComboBox, the grid column is preferred over the editing control. If both
            ' are Nothing, the list is built but never bound.
            If Not (combogrid Is Nothing) Then
                mComboItem.BindComboBoxCell(combogrid)
            Else
                If Not (comboedit Is Nothing) Then
                    mComboItem.Bind(comboedit)
                End If
            End If
        End If
        CriaTabela_437 = True
    End Function
    ''' <summary>
    ''' Fills only a plain ComboBox, which must not be Nothing, with text entries that have no
    ''' separate value. The entries are grouped by their first digit: 1 for domestic taxed revenue,
    ''' 2 for non-taxed revenue and 3 for exports.
    ''' </summary>
    Public Sub CriaTabela_436(ByRef combo As ComboBox, ByVal PrimeiroBranco As Boolean)


        ' Clearing first lets the method be called again on the same box without duplicating the
        ' entries.
        combo.Items.Clear()
        If PrimeiroBranco Then
            combo.Items.Add("")
        End If
        combo.Items.Add("101-Crédito vinculado à receita tributada no mercado interno - Alíquota Básica")
        combo.Items.Add("102-Crédito vinculado à receita tributada no mercado interno - Alíquotas Diferenciadas")
        combo.Items.Add("103-Crédito vinculado à receita tributada no mercado interno - Alíquota por Unidade de Produto")
        combo.Items.Add("104-Crédito vinculado à receita tributada no mercado interno - Estoque de Abertura")
        combo.Items.Add("105-Crédito vinculado à receita tributada no mercado interno - Aquisição Embalagens para revenda")
        combo.Items.Add("106-Crédito vinculado à receita tributada no mercado interno - Presumido da Agroindústria")
        combo.Items.Add("108-Crédito vinculado à receita tributada no mercado interno - Importação")
        combo.Items.Add("109-Crédito vinculado à receita tributada no mercado interno - Atividade Imobiliária")
        combo.Items.Add("199-Crédito vinculado à receita tributada no mercado interno - Outros")
        combo.Items.Add("201-Crédito vinculado à receita não tributada no mercado interno - Alíquota Básica")
        combo.Items.Add("202-Crédito vinculado à receita não tributada no mercado interno - Alíquotas Diferenciadas")
        combo.Items.Add("203-Crédito vinculado à receita não tributada no mercado interno - Alíquota por Unidade de Produto")
        combo.Items.Add("204-Crédito vinculado à receita não tributada no mercado interno - Estoque de Abertura")
        combo.Items.Add("205-Crédito vinculado à receita não tributada no mercado interno - Aquisição Embalagens para revenda")
        combo.Items.Add("206-Crédito vinculado à receita não tributada no mercado interno - Presumido da Agroindústria")
        combo.Items.Add("208-Crédito vinculado à receita não tributada no mercado interno - Importação")
        combo.Items.Add("299-Crédito vinculado à receita não tributada no mercado interno - Outros")
        combo.Items.Add("301-Crédito vinculado à receita de exportação - Alíquota Básica")
        combo.Items.Add("302-Crédito vinculado à receita de exportação - Alíquotas Diferenciadas")
        combo.Items.Add("303-Crédito vinculado à receita de exportação - Alíquota por Unidade de Produto")
        combo.Items.Add("304-Crédito vinculado à receita de exportação - Estoque de Abertura")
        combo.Items.Add("305-Crédito vinculado à receita de exportação - Aquisição Embalagens para revenda")
        combo.Items.Add("306-Crédito vinculado à receita de exportação - Presumido da Agroindústria")
        combo.Items.Add("308-Crédito vinculado à receita de exportação - Importação")
        combo.Items.Add("399-Crédito vinculado à receita de exportação - Outros")

    End Sub
    ''' <summary>
    ''' Builds a CFOP list from RFDCfop and binds it to the ComboBox. It returns True only after
    ''' binding succeeds; on any error it shows a message box and returns False, and the connection
    ''' is closed in both cases.
    ''' </summary>
    Public Function CriaComboCFOP(ByRef combo As ComboBox, ByVal Tipo As String, ByVal ComPonto As Boolean, ByVal ConnectionString As String) As Boolean
        Dim cmd As New OleDbCommand
        Dim conn As New OleDbConnection
        Dim SQLSelect As String
        Dim mComboItem As ComboItem
        Dim Reader As OleDbDataReader
        Dim cfop, cfopPonto As String

        CriaComboCFOP = False
        Try
            cmd.Connection = conn
            conn.ConnectionString = ConnectionString
            If conn.State = ConnectionState.Closed Then conn.Open()

            mComboItem = New ComboItem
            cfopPonto = ""

            SQLSelect = "select * from RFDCfop WITH (NOLOCK)"
            ' "E" keeps CFOPs that start with 1, 2 or 3, and "S" keeps those that start with 5, 6
            ' or 7. Any other Tipo adds no filter, so every row is listed, ordered by CFOP.
            If Tipo = "E" Then
                SQLSelect += " where left(CFOP,1) in ( '1', '2', '3') "
            ElseIf Tipo = "S" Then
                SQLSelect += " where left(CFOP,1) in ( '5', '6', '7') "
            End If
            SQLSelect += " order by cfop"

            cmd.CommandText = SQLSelect
            Reader = cmd.ExecuteReader
            While Reader.Read
                If Not ComPonto Then
                    mComboItem.add(Reader("CFOP").ToString.Trim + "-" + Reader("Descricao").ToString.Trim, _
                    Reader("CFOP").ToString.Trim)
                Else
                    ' With ComPonto, a dot is inserted after the first character, and Mid takes up
                    ' to three characters from position 2. For example, "5102" becomes "5.102",
                    ' and that dotted form is used both in the display text and as the value.
                    cfopPonto = Mid(Reader("CFOP").ToString.Trim, 1, 1) + "." + Mid(Reader("CFOP").ToString.Trim, 2, 3)
                    mComboItem.add(cfopPonto + "-" + Reader("Descricao").ToString.Trim, _
                    cfopPonto)
                End If


            End While

            Reader.Close()

            mComboItem.Bind(combo)
            CriaComboCFOP = True
        Catch mException As OleDbException
            MsgBox("Aviso do Banco de Dados: " + mException.Message, vbCritical + vbOKOnly, "MENSAGEM")
        Catch mException As Exception
            MsgBox("Mensagem do Processamento: " + mException.Message, vbCritical + vbOKOnly, "MENSAGEM")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Function

End Class
