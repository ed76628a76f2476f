' Exports SAT coupon XMLs from one or more SQL Server databases, grouped per inbox, day and SAT
' serial, into ZIP batches, and can upload those batches by FTP. The caller sets the public fields
' and then calls SpedSincContingenciaSAT, which loops over databases, then inboxes, then days,
' then serials. For each serial it runs the batch built by MontaStringSQL to pick pending notes
' and writes each XML into a draft folder. EscreverXMLPasta then zips that folder and empties it,
' and UploadFTP sends the ZIPs at the end. One OleDb connection and one command object are reused
' for every database and query, and the Numero field set per inbox is read when the ZIP subfolder
' is named.
Imports System.Text
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.IO
Imports System.Xml
Imports RestSharp
Imports System.Net
Imports TORROREXCripto.TORROREXCripto
Imports System.Web.Services
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports Ionic.Zip


Public Class TORROREXSpedSincContingenciaSAT
    ''' <summary>
    ''' Shared helper used for logging and for quoting literals (aspas) in every method here.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Single connection reused for every database: SpedSincContingenciaSAT closes it and swaps its
    ''' connection string for each row of TabelaBasesSPED.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Reused command; parameters are cleared after each use because OleDb binds "?" placeholders
    ''' by position, and leftovers would shift the next query's bindings.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim Adapter As OleDbDataAdapter
    Dim DBExterno As New OleDbConnection
    Dim cmdExterno As New OleDbCommand
    Dim AdapterExterno As OleDbDataAdapter
    ''' <summary>
    ''' Must contain the columns IPServidorSPED and NomeDatabaseSPED; each row is one database to
    ''' process.
    ''' </summary>
    Dim TabelaBasesSPED As DataTable
    Dim SQL As String = ""
    Dim BaseSPEDComandando As String = ""
    Dim CaixaEntradaBaseRelacionaProduto As String = ""
    ''' <summary>
    ''' Overwritten for every database in the main loop, so the constructor value only matters until
    ''' the first iteration.
    ''' </summary>
    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringDB As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Parsed with CDate; the default run starts two days before this moment.
    ''' </summary>
    Public DataHoraUltimaConsulta As String = ""
    ''' <summary>
    ''' Both draft folders are emptied at the start of a run and after every zip pass, so they must
    ''' hold nothing else of value.
    ''' </summary>
    Public PathRascunho As String = ""
    Public PathRascunhoCanceladas As String = ""
    ''' <summary>
    ''' Root folder for ZIPs; each inbox gets a subfolder below it, and UploadFTP scans it
    ''' recursively.
    ''' </summary>
    Public PathArquivoZIP As String = ""
    ''' <summary>
    ''' FTP upload happens only when address, user and password are all non-blank after trimming.
    ''' </summary>
    Public FTPEndereco As String = ""
    Public FTPUsuario As String = ""
    Public FTPSenha As String = ""
    ''' <summary>
    ''' Blank means all inboxes; otherwise it is passed as a parameter to filter
    ''' TorrorexCaixaEntrada by Identificacao.
    ''' </summary>
    Public FiltroCaixaEntrada As String = ""
    ''' <summary>
    ''' Optional serial filter; when non-empty MontaStringSQL adds it to every statement of the
    ''' batch.
    ''' </summary>
    Public FiltroNserieSAT As String = ""
    ''' <summary>
    ''' FiltroDataDe and FiltroDataAte are used only when the origin is "C212"; both must parse with
    ''' CDate.
    ''' </summary>
    Public FiltroDataDe As String = ""
    Public FiltroDataAte As String = ""
    ''' <summary>
    ''' Holds the current inbox already wrapped in quotes by Funcoes.aspas, ready to be embedded in
    ''' SQL.
    ''' </summary>
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' First three characters of the inbox name, used to name the ZIP subfolder.
    ''' </summary>
    Dim Numero As String = ""
    Public Sub New( _
                   ByVal vConnectionString As String, _
                   ByVal vConnectionStringSPED As String, _
                   ByVal vConnectionStringMYGASGER As String, _
                   ByVal vTabelaBasesSPED As DataTable, _
                   ByVal vBaseSPEDComandando As String, _
                   ByVal vCaixaEntradaBaseRelacionaProduto As String _
                  )
        ConnectionStringSPED = vConnectionStringSPED
        ConnectionStringDB = vConnectionString
        ConnectionStringMYGASGER = vConnectionStringMYGASGER
        'Configurando a Conexão com o Banco 
        DB.ConnectionString = ConnectionStringDB
        cmd.Connection = DB
        TabelaBasesSPED = vTabelaBasesSPED
        ' Stored in square brackets so it can be used directly as a database name in SQL.
        BaseSPEDComandando = "[" & vBaseSPEDComandando & "]"
        CaixaEntradaBaseRelacionaProduto = vCaixaEntradaBaseRelacionaProduto
    End Sub
#Region "EscreverXMLPasta"
    ''' <summary>
    ''' Zips every .xml in PathXML into numbered ZIPs under PathArquivoZIP\Numero - inbox, then
    ''' deletes those XMLs so the next pass starts from an empty folder. ZIP names are Prefixo plus
    ''' a three-digit counter that restarts at 001 on each call; the date and serial in Prefixo keep
    ''' names apart between calls.
    ''' </summary>
    Private Sub EscreverXMLPasta(ByVal PathArquivoZIP As String, ByVal PathXML As String, _
                                 ByVal CaixaEntrada As String, ByVal Prefixo As String, _
                                 ByVal NumeroLoja As String, ByVal ArquivoLogOperacao As String)
        ' Errors rethrown inside are already logged. The outer Catch passes them on to the
        ' caller, which stops the run.
        Try
            Dim Arquivos() As String
            Dim Arquivos2() As String

            Dim PathZIP As String = ""
            Dim Contador As Integer = 0
            Dim ZipFiles As Ionic.Zip.ZipFile
            ' Starts True so the first file always opens ZIP _001.
            Dim Achou As Boolean = True

            ' Reassigns only the ByVal copy; the class field of the same name is unchanged. Quotes
            ' are stripped because CaixaEntrada arrives already quoted.
            PathArquivoZIP = PathArquivoZIP & "\" & Numero & " - " & CaixaEntrada.Replace("'", "")
            If Not Directory.Exists(PathArquivoZIP) Then
                Directory.CreateDirectory(PathArquivoZIP)
            End If

            ' An empty folder yields no files, so no ZIP is created.
            Arquivos = Directory.GetFiles(PathXML, "*.xml")
            ' Placeholder instance; it is replaced before the first AddFile because Achou starts
            ' True.
            ZipFiles = New Ionic.Zip.ZipFile()
            For Count As Integer = 0 To Arquivos.Length - 1
                If Arquivos(Count).Trim.Length <> 0 Then

                    'Caso a Quantidade de XML seja 50 fecho o ZIP e abro outro
                    If ZipFiles.Count = 50 Then
                        Achou = True
                    Else
                        'Caso o Arquivo Compactado ZIP ultrapasse 300Kb Vai gerar outro 
                        If File.Exists(PathZIP) Then
                            Dim ArquivoZIP As New System.IO.FileInfo(PathZIP)
                            Dim ArquivoXML As New System.IO.FileInfo(Arquivos(Count).Trim)
                            Dim Calc As Integer = 1
                            ' Sizes are rounded to whole KB and 1 KB is added as margin. Example:
                            ' a 204,800-byte ZIP (200 KB) plus a 99 KB XML gives 200 + 99 + 1 =
                            ' 300, which meets the limit and starts a new ZIP.
                            If CInt(ArquivoZIP.Length / 1024) + CInt(ArquivoXML.Length / 1024) + Calc >= 300 Then
                                Achou = True
                            End If
                        End If
                    End If

                    If Achou Then
                        Contador = Contador + 1
                        ' Example: Prefixo "X_20240105_AD_900_" with Contador 2 gives
                        ' "X_20240105_AD_900_002.ZIP".
                        PathZIP = PathArquivoZIP & "\" & Prefixo & "_" & Strings.Format(Contador, "000") & ".ZIP"
                        ZipFiles = New Ionic.Zip.ZipFile(PathZIP)
                        Achou = False
                    End If

                    Try
                        ' The empty second argument stores the file at the root of the archive,
                        ' without its folder path.
                        ZipFiles.AddFile(Arquivos(Count).Trim, "")
                        ' Saving after every added file keeps the file on disk current, so the
                        ' size check above reads the real ZIP length.
                        ZipFiles.Save()

                        Funcoes.GravaLogOperacao("", "", "Arquivo ZIP: " & PathZIP & " Gerado com Qtde de Arquivos no ZIP: " & ZipFiles.Count, ArquivoLogOperacao)

                    Catch ex As Exception
                        Dim Erro As String = "Erro: ao Gerar o Arquivo ZIP " & PathZIP & " Erro: " & ex.Message.Trim
                        Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
                        Throw New Exception(Erro)
                    End Try

                End If
            Next

            ' Files are listed again after zipping and all of them are deleted; a file that fails
            ' to delete aborts the run with a logged error.
            Arquivos2 = Directory.GetFiles(PathXML & "\", "*.xml")
            Dim Arquivo As String = ""
            Try
                For Count As Integer = 0 To Arquivos2.Length - 1
                    Arquivo = Arquivos2(Count)
                    System.IO.File.Delete(Arquivo)
                Next

            Catch ex As Exception
                Dim Erro As String = "Erro: ao Limpar Arquivos XMLs Anteriores Existentes" & Arquivo & " Erro: " & ex.Message.Trim
                Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
                Throw New Exception(Erro)
            End Try

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "MontaStringSQL"
    ''' <summary>
    ''' Builds one T-SQL batch for one inbox and one day. The batch fills in missing value, date and
    ''' time columns in RFDSATConsultaWS from RFDSAT, gathers that day's notes, drops those already
    ''' processed successfully, and returns the rest. CaixaEntrada must arrive already quoted,
    ''' because it is placed into the SQL text as a literal.
    ''' </summary>
    Private Function MontaStringSQL(ByVal CaixaEntrada As String, _
                                    ByVal DataEmissao As String, ByVal FiltroNserieSAT As String)

        Dim String1 As String = ""

        ' Dropping the temp tables first lets the batch run again on the same connection without a
        ' "table exists" error.
        String1 = "IF OBJECT_ID('tempdb..#t') IS NOT NULL DROP TABLE #t"
        String1 = String1 & vbCrLf
        String1 = String1 & "IF OBJECT_ID('tempdb..#GDFE') IS NOT NULL DROP TABLE #GDFE"
        String1 = String1 & vbCrLf

        String1 = String1 & "declare @CaixaEntrada char(14) = " & CaixaEntrada & ","
        ' The yyyy/MM/dd form is passed as a quoted literal for SQL Server to convert; DataEmissao
        ' must parse with CDate.
        String1 = String1 + "@DataEmissao smalldatetime = " & Funcoes.aspas(Strings.Format(CDate(DataEmissao), "yyyy/MM/dd"))

        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 + ",@FiltroNserieSAT varchar(9) = " & Funcoes.aspas(FiltroNserieSAT)
        End If

        ' Backfills ValorTotal, DataEmissao and HoraEmissao for rows of the same year and month
        ' that still lack DataEmissao, matching on the note's access key.
        String1 = String1 & " update	RFDSATConsultaWS set " & _
                            " ValorTotal = s.ValorTotal, DataEmissao = s.DataEmissao, HoraEmissao = convert(char(8),s.HoraEmissao) " & _
                            "from	RFDSAT s WITH (NOLOCK) " & _
                            "where	RFDSATConsultaWS.Ano = year(@DataEmissao) and RFDSATConsultaWS.Mes = month(@DataEmissao) " & _
                            "and		RFDSATConsultaWS.CaixaEntrada	= @CaixaEntrada and RFDSATConsultaWS.DataEmissao is NULL and RFDSATConsultaWS.CaixaEntrada = s.CaixaEntrada and RFDSATConsultaWS.ChaveAcessoNFE = s.ChaveAcessoNFE "

        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 & "and RFDSATConsultaWS.NserieSAT = @FiltroNserieSAT"
        End If
        String1 = String1 & vbCrLf

        ' Same backfill, matching cancellation records whose key equals the note's canceling key.
        String1 = String1 & " update RFDSATConsultaWS set " & _
                            " ValorTotal = s.ValorTotal, DataEmissao = s.DataEmissao, HoraEmissao	= convert(char(8),s.HoraEmissao) " & _
                            "from RFDSAT s WITH (NOLOCK) " & _
                            "where RFDSATConsultaWS.Ano = year(@DataEmissao) and RFDSATConsultaWS.Mes = month(@DataEmissao) and RFDSATConsultaWS.CaixaEntrada	= @CaixaEntrada and RFDSATConsultaWS.DataEmissao is NULL and RFDSATConsultaWS.CaixaEntrada = s.CaixaEntrada and RFDSATConsultaWS.ChaveAcessoNFE = s.ChaveAcessoNFECanceladora "
        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 & "and RFDSATConsultaWS.NserieSAT = @FiltroNserieSAT"
        End If
        String1 = String1 & vbCrLf

        ' WHERE 1 = 2 copies only the column layout into an empty #t. ChaveAcessoNFECanceladora
        ' takes the type of ChaveAcessoNFE and Origem becomes char(1).
        String1 = String1 & " select	CaixaEntrada, nserieSAT, DataEmissao, ChaveAcessoNFE, ChaveAcessoNFECanceladora = ChaveAcessoNFE, Origem = convert(char(1),'') " & _
                            "into	#t " & _
                            "from	RFDSATConsultaWS WITH (NOLOCK) WHERE 1 = 2 "
        String1 = String1 & vbCrLf

        ' Origem 'N' marks notes without a canceling key. The two comparisons with the same
        ' variable match only rows whose DataEmissao equals that exact date value.
        String1 = String1 & " select CaixaEntrada,  s.nserieSAT,  s.DataEmissao, s.ChaveAcessoNFE, isnull(s.ChaveAcessoNFECanceladora,'') as ChaveAcessoNFECanceladora, Origem = 'N' " & _
                            "into #GDFE from RFDSAT s WITH (NOLOCK) " & _
                            "where DataEmissao >=@DataEmissao And DataEmissao <=@DataEmissao and CaixaEntrada = @CaixaEntrada and	 isnull(s.ChaveAcessoNFECanceladora,'') = ''"

        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 & "and NserieSAT = @FiltroNserieSAT"
        End If
        String1 = String1 & vbCrLf

        ' Notes that have a canceling key are inserted twice: as 'C' here and as 'X' below. 'C'
        ' exports the original XML and 'X' exports the cancellation XML.
        String1 = String1 & "Insert #GDFE " & _
                            "select CaixaEntrada,  s.nserieSAT,  s.DataEmissao, s.ChaveAcessoNFE, isnull(s.ChaveAcessoNFECanceladora,'') as ChaveAcessoNFECanceladora, Origem = 'C' " & _
                            "from RFDSAT s WITH (NOLOCK) " & _
                            "where DataEmissao >=@DataEmissao And DataEmissao <=@DataEmissao and CaixaEntrada = @CaixaEntrada and isnull(s.ChaveAcessoNFECanceladora,'') <> ''"

        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 & "and NserieSAT = @FiltroNserieSAT"
        End If
        String1 = String1 & vbCrLf

        String1 = String1 & "Insert #GDFE " & _
                            "select CaixaEntrada,  s.nserieSAT,  s.DataEmissao, s.ChaveAcessoNFE, isnull(s.ChaveAcessoNFECanceladora,'')  as ChaveAcessoNFECanceladora , Origem = 'X' " & _
                            "from RFDSAT s WITH (NOLOCK)  " & _
                            "where DataEmissao >=@DataEmissao And DataEmissao <=@DataEmissao and CaixaEntrada = @CaixaEntrada and isnull(s.ChaveAcessoNFECanceladora,'') <> ''"

        If FiltroNserieSAT.Length > 0 Then
            String1 = String1 & "and NserieSAT = @FiltroNserieSAT"
        End If
        String1 = String1 & vbCrLf

        ' Keeps N and C rows unless RFDSATConsultaWS already has the same inbox, key and serial
        ' with a success or warning status and no typing user.
        String1 = String1 & "insert #t ( CaixaEntrada, nserieSAT, DataEmissao, ChaveAcessoNFE, ChaveAcessoNFECanceladora, Origem) " & _
                            "Select * from #GDFE s " & _
                            "where Origem <> 'X'" & _
                            "and not exists  (	select 1 from RFDSATConsultaWS w WITH (NOLOCK) " & _
                            "where w.CaixaEntrada = s.CaixaEntrada and w.ChaveAcessoNFE = s.ChaveAcessoNFE and w.nserieSAT = s.nserieSAT " & _
                            "and Erros in ('Processado com Sucesso','Processado com Alerta') and isnull(w.UsuarioDigitacao,'') = '')"

        ' X rows are checked against the canceling key, because that is the key the cancellation
        ' was recorded under.
        String1 = String1 & "insert #t ( CaixaEntrada, nserieSAT, DataEmissao, ChaveAcessoNFE, ChaveAcessoNFECanceladora , Origem) " & _
                            "Select * from #GDFE s " & _
                            "where Origem = 'X'" & _
                            "and not exists  (	select 1 from RFDSATConsultaWS w WITH (NOLOCK) " & _
                            "where w.CaixaEntrada = s.CaixaEntrada and (w.ChaveAcessoNFE = s.ChaveAcessoNFECanceladora) and w.nserieSAT = s.nserieSAT " & _
                            "and Erros in ('Processado com Sucesso','Processado com Alerta') and isnull(w.UsuarioDigitacao,'') = '')"
        String1 = String1 & vbCrLf

        ' The ordering groups rows by serial; the caller then splits the result by serial.
        String1 = String1 & "select CaixaEntrada, nserieSAT, DataEmissao, ChaveAcessoNFE, ChaveAcessoNFECanceladora, Origem from #t (NOLOCK) order by nSerieSat, DataEmissao"

        Return String1

    End Function
#End Region

#Region "SpedSincContingenciaSAT"
    ''' <summary>
    ''' Main entry point; returns True when export and any FTP upload succeed. Any other failure is
    ''' logged and rethrown, with the connection closed first. OrigemExecuxao "C212" switches the
    ''' day range to the filter dates.
    ''' </summary>
    Public Function SpedSincContingenciaSAT(ByVal ArquivoLogOperacao As String, ByVal OrigemExecuxao As String) As Boolean
        Dim Ok As Boolean = False
        cmd.Connection = DB
        ' Zero means no command timeout, since the generated batch can run long.
        cmd.CommandTimeout = 0

        Dim DS As New DataSet
        Dim DS2 As New DataSet

        Try

            Funcoes.GravaLogOperacao("", "", "Buscando Caixas de Entrada", ArquivoLogOperacao)

            Dim Agora As DateTime = Now()

            ' Leftover drafts are removed up front because each zip pass takes every XML in the
            ' folder.
            If Not Directory.Exists(PathRascunho) Then
                Directory.CreateDirectory(PathRascunho)
            Else
                Dim Arquivos() As String
                Arquivos = Directory.GetFiles(PathRascunho)
                Dim Arquivo As String = ""
                Try
                    For Count As Integer = 0 To Arquivos.Length - 1
                        Arquivo = Arquivos(Count)
                        System.IO.File.Delete(Arquivo)
                    Next

                Catch ex As Exception
                    Dim Erro As String = "Erro: ao Limpar Arquivos Anteriores Existentes" & Arquivo & " Erro: " & ex.Message.Trim
                    Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
                    Throw New Exception(Erro)
                End Try
            End If
            If Not Directory.Exists(PathRascunhoCanceladas) Then
                Directory.CreateDirectory(PathRascunhoCanceladas)
            Else
                Dim Arquivos() As String
                Arquivos = Directory.GetFiles(PathRascunhoCanceladas)
                Dim Arquivo As String = ""
                Try
                    For Count As Integer = 0 To Arquivos.Length - 1
                        Arquivo = Arquivos(Count)
                        System.IO.File.Delete(Arquivo)
                    Next

                Catch ex As Exception
                    Dim Erro As String = "Erro: ao Limpar Arquivos Anteriores Existentes" & Arquivo & " Erro: " & ex.Message.Trim
                    Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
                    Throw New Exception(Erro)
                End Try
            End If

            If Not Directory.Exists(PathArquivoZIP) Then
                Directory.CreateDirectory(PathArquivoZIP)
            End If

            For RowSPED As Integer = 0 To TabelaBasesSPED.Rows.Count - 1

                Funcoes.GravaLogOperacao("", "", "Executando o Database " & TabelaBasesSPED.Rows(RowSPED).Item("NomeDatabaseSPED").ToString() & ".", ArquivoLogOperacao)
                Console.WriteLine(vbCrLf & "Executando o Database " & TabelaBasesSPED.Rows(RowSPED).Item("NomeDatabaseSPED").ToString() & ".")

                ' The database name is stripped of brackets for Initial Catalog. The connection
                ' string is rebuilt for each row, so a bad server or database name fails on Open
                ' and ends the whole run.
                ConnectionStringSPED = "Provider=SQLOLEDB.1;Data Source=" & _
                                        TabelaBasesSPED.Rows(RowSPED).Item("IPServidorSPED").ToString().Trim() & _
                                        ";Initial Catalog=" & _
                                        TabelaBasesSPED.Rows(RowSPED).Item("NomeDatabaseSPED").ToString().Trim().Replace("[", "").Replace("]", "") & _
                                        ";User ID=taldato;password=" & Diversos.taldatoSenha & ";LANGUAGE=us_english;Use Procedure for Prepare=1;Connection Lifetime=0;Max Pool Size=100;Pooling=True"

                ' Changing ConnectionString needs a closed connection, hence the close before the
                ' reassignment.
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
                DB.ConnectionString = ConnectionStringSPED

                If DB.State = ConnectionState.Closed Then
                    DB.Open()
                End If

                Dim ds4 As New DataSet
                Adapter = New OleDb.OleDbDataAdapter
                cmd.CommandText = "SELECT DISTINCT Identificacao, Nome from TORROREXCaixaEntrada"
                If FiltroCaixaEntrada.Length > 0 Then
                    cmd.CommandText = "SELECT DISTINCT Identificacao, Nome from TORROREXCaixaEntrada " & _
                                                " where Identificacao = ?"
                    ' Added only in the filtered case, then cleared after the fill, so the next
                    ' command does not inherit it.
                    cmd.Parameters.AddWithValue("?", FiltroCaixaEntrada)
                End If
                Adapter.SelectCommand = cmd
                Adapter.Fill(ds4, "CaixaEntrada")
                cmd.Parameters.Clear()

                ' Closed here; the adapter fills below open and close it on their own when it is
                ' closed.
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If

                For RowCaixaEntrada As Integer = 0 To ds4.Tables("CaixaEntrada").Rows.Count - 1

                    ' Quoted once here, so the value can go straight into MontaStringSQL; later
                    ' uses strip the quotes for folder and file names.
                    Me.CaixaEntrada = Funcoes.aspas(ds4.Tables("CaixaEntrada").Rows(RowCaixaEntrada).Item("Identificacao").ToString().Trim())
                    ' Substring(0, 3) needs a trimmed Nome of at least three characters; a shorter
                    ' name raises and ends the run.
                    Numero = ds4.Tables("CaixaEntrada").Rows(RowCaixaEntrada).Item("Nome").ToString().Trim().Substring(0, 3)

                    Funcoes.GravaLogOperacao("", "", "Executando a Caixa de Entrada " & ds4.Tables("CaixaEntrada").Rows(RowCaixaEntrada).Item("Identificacao").ToString().Trim() & ".", ArquivoLogOperacao)
                    Console.WriteLine(vbCrLf & "Executando a Caixa de Entrada " & ds4.Tables("CaixaEntrada").Rows(RowCaixaEntrada).Item("Identificacao").ToString().Trim() & ".")

                    ' Default range: from two days before the last query up to, but not including,
                    ' yesterday. Example: last query on day 10 and today day 12 gives days 8, 9
                    ' and 10.
                    Dim DataEmissao As Date = Strings.Format(CDate(DataHoraUltimaConsulta).AddDays(-2), "dd/MM/yyyy")
                    Dim DataEmissaoFinal As Date = CDate(Now).Date.AddDays(-1)
                    If OrigemExecuxao = "C212" Then
                        DataEmissao = FiltroDataDe
                        ' One day is added so FiltroDataAte is included. Example: De day 1 and Ate
                        ' day 3 run days 1, 2 and 3.
                        DataEmissaoFinal = CDate(FiltroDataAte).AddDays(1)
                    End If

                    Do While DataEmissao < DataEmissaoFinal

                        ' Empties the reused "Notas" table so the fill does not append to the
                        ' previous day's rows.
                        DS.Clear()

                        Adapter = New OleDb.OleDbDataAdapter
                        cmd.CommandText = MontaStringSQL(Me.CaixaEntrada, _
                                                        DataEmissao, FiltroNserieSAT)
                        Adapter.SelectCommand = cmd
                        Adapter.Fill(DS, "Notas")

                        ' Days with nothing pending are skipped without creating any files.
                        If DS.Tables("Notas").Rows.Count = 0 Then

                            DataEmissao = DataEmissao.AddDays(1)
                            Continue Do
                        End If

                        Dim Aspas As Char = Convert.ToChar(34)
                        ' The distinct serial list drives one zip pass per serial, so each ZIP
                        ' holds a single serial's notes.
                        Dim nserieSAT As DataTable = DS.Tables("Notas").DefaultView.ToTable(True, "nserieSAT")

                        For CountnserieSAT As Integer = 0 To nserieSAT.Rows.Count - 1


                            Dim PathArquivo As String

                            ' The serial is placed unquoted into the DataTable filter expression.
                            For Each Itens As DataRow In DS.Tables("Notas").Select("nserieSAT = " & nserieSAT.Rows(CountnserieSAT).Item("nserieSAT"))
                                SQL = ""

                                ' 'X' rows read the cancellation XML and rename the root <CFe> to
                                ' <CFeCanc>. Both branches remove the XML declaration text from
                                ' the stored content.
                                If Itens.Item("Origem") = "X" Then
                                    SQL = SQL & "select ConteudoXMLCanc	= replace(replace(ConteudoXMLCanc,'<?xml version=" & Aspas & "1.0" & _
                                                                                        Aspas & " encoding=" & Aspas & "utf-8" & Aspas & "?>',''),'<CFe>','<CFeCanc>') "
                                Else
                                    SQL = SQL & "select ConteudoXML		= replace(ConteudoXML,'<?xml version=" & Aspas & "1.0" & _
                                                                                        Aspas & " encoding=" & Aspas & "utf-8" & Aspas & "?>','')"
                                End If
                                SQL = SQL & "from	SAT s with (NOLOCK) "
                                SQL = SQL + "where	ChaveAcessoNFE = ?"

                                ' The adapter fill left the connection closed, and ExecuteScalar
                                ' needs an open one.
                                If DB.State = ConnectionState.Closed Then
                                    DB.Open()
                                End If

                                cmd.CommandText = SQL
                                cmd.Parameters.AddWithValue("?", CStr(Itens.Item("ChaveAcessoNFE")))
                                ' Returns the first column of the first row matched by the key.
                                Dim Conteudo As String = cmd.ExecuteScalar
                                cmd.Parameters.Clear()

                                PathArquivo = ""
                                If Itens.Item("Origem") <> "X" Then

                                    ' Originals go to PathRascunho as AD<key>.xml, and
                                    ' cancellations to PathRascunhoCanceladas as ADC<key>.xml; the
                                    ' separate folders keep the two kinds in separate ZIPs.
                                    PathArquivo = PathRascunho & "\AD" & Itens.Item("ChaveAcessoNFE") & ".xml"

                                Else
                                    PathArquivo = PathRascunhoCanceladas & "\ADC" & Itens.Item("ChaveAcessoNFE") & ".xml"

                                End If

                                File.WriteAllText(PathArquivo, Conteudo)

                            Next

                            Dim Prefixo As String

                            ' Cancellations are zipped first, with prefix
                            ' inbox_yyyyMMdd_ADC_serial_. Each call also empties its draft folder
                            ' before the next serial is written.
                            Prefixo = Me.CaixaEntrada.Replace("'", "") & "_" & Strings.Format(DataEmissao, "yyyyMMdd") & "_ADC_" & nserieSAT.Rows(CountnserieSAT).Item("nserieSAT") & "_"
                            EscreverXMLPasta(PathArquivoZIP, PathRascunhoCanceladas, Me.CaixaEntrada, Prefixo, Numero, ArquivoLogOperacao)

                            Prefixo = Me.CaixaEntrada.Replace("'", "") & "_" & Strings.Format(DataEmissao, "yyyyMMdd") & "_AD_" & nserieSAT.Rows(CountnserieSAT).Item("nserieSAT") & "_"
                            EscreverXMLPasta(PathArquivoZIP, PathRascunho, Me.CaixaEntrada, Prefixo, Numero, ArquivoLogOperacao)

                            ' Closed after each serial; the next key lookup reopens it.
                            If DB.State = ConnectionState.Open Then
                                DB.Close()
                            End If

                        Next

                        DataEmissao = DataEmissao.AddDays(1)

                    Loop

                Next

            Next

            ' Set only after every database, inbox and day has finished; the FTP step can still
            ' change it to False.
            Ok = True

            If Not FTPEndereco.Trim.Length = 0 And _
               Not FTPUsuario.Trim.Length = 0 And _
               Not FTPSenha.Trim.Length = 0 Then

                ' An upload failure does not throw; it only makes the function return False.
                If Not UploadFTP(ArquivoLogOperacao) Then
                    Ok = False
                End If

            Else
                Funcoes.GravaLogOperacao("", "", "Não Identificado Endereço FTP e/ou Usuario FTP e/ou Senha FTP Para Enviar Arquivos Zipados", ArquivoLogOperacao)

            End If

        Catch ex As Exception
            ' The shared connection is closed before rethrowing, so the next call starts from a
            ' closed state.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
            Dim Erro As String = "Erro: ao Limpar Arquivos XMLs: " & ex.Message.Trim
            Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
            Throw New Exception(Erro)
        End Try


        Return Ok
    End Function

#Region "Class MyWebCliente"
    ''' <summary>
    ''' WebClient subclass that sets the FTP passive-mode flag on each request it creates.
    ''' </summary>
    Private Class MyWebCliente
        Inherits System.Net.WebClient

        Private mstrUsePassive As Boolean = True
        Private mstrSendingFile As Boolean = False

        Private req As System.Net.FtpWebRequest

        Public Property SendingFile() As Boolean
            Get
                Return mstrSendingFile
            End Get
            Set(ByVal value As Boolean)
                mstrSendingFile = value
            End Set
        End Property

        Public Property UsePassive() As Boolean
            Get
                Return mstrUsePassive
            End Get
            Set(ByVal value As Boolean)
                mstrUsePassive = value
            End Set
        End Property


        ''' <summary>
        ''' Each request is assigned to an FtpWebRequest, so this client works only with ftp
        ''' addresses.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
            req = MyBase.GetWebRequest(address)
            Debug.Print("Getting web request item using passive setting of " & CStr(mstrUsePassive))
            req.UsePassive = mstrUsePassive

            Return req
        End Function
    End Class
#End Region

    ''' <summary>
    ''' Uploads every .zip under PathArquivoZIP, including inbox subfolders, to the FTP root under
    ''' its bare file name, deleting each one after it is sent. Returns False on the first upload
    ''' error and leaves the remaining files for a later run.
    ''' </summary>
    Private Function UploadFTP(ByVal ArquivoLogOperacao As String) As Boolean
        Dim Ok As Boolean = False

        Funcoes.GravaLogOperacao("", "", "**** Iniciando o Envio ao FTP ****", ArquivoLogOperacao)

        Dim Endereco As String = ""
        Dim Arquivo As String = ""
        Dim PathArquivo As String = ""

        ' Only the user is logged; the password is masked.
        Funcoes.GravaLogOperacao("", "", "Criando as Credenciais de Conexão (Usuario / Senha): " & FTPUsuario & " / ********", ArquivoLogOperacao)

        Dim _WebClient As New MyWebCliente

        Dim _networkCredential As New NetworkCredential(FTPUsuario, FTPSenha)
        _WebClient.Credentials = _networkCredential
        _WebClient.UsePassive = True

        Funcoes.GravaLogOperacao("", "", "Lendo Arquivos ZIP na Pasta: " & PathArquivoZIP, ArquivoLogOperacao)
        ' The search includes subfolders because EscreverXMLPasta writes ZIPs into one subfolder
        ' per inbox.
        Dim Arquivos() As String = Directory.GetFiles(PathArquivoZIP, "*.zip", System.IO.SearchOption.AllDirectories)

        Funcoes.GravaLogOperacao("", "", "Quantidade de Arquivos ZIP Lidos: " & Arquivos.Length, ArquivoLogOperacao)

        Try
            For Arquivos_I As Integer = 0 To Arquivos.Length - 1
                PathArquivo = Arquivos(Arquivos_I).Trim
                If PathArquivo.Trim.Length <> 0 Then
                    ' The last path segment is the file name. Subfolder structure is not kept on
                    ' the server, so two ZIPs with the same name would land at the same address.
                    Arquivo = PathArquivo.Trim.Split("\")(Arquivos(Arquivos_I).Trim.Split("\").Length - 1)
                    Endereco = FTPEndereco & "/" & Arquivo

                    Funcoes.GravaLogOperacao("", "", "Subindo Arquivo: " & Arquivo, ArquivoLogOperacao)
                    ' The destination is a single file address, so WebClient sends this file as an
                    ' FTP upload.
                    Dim Response As Byte() = _WebClient.UploadFile(Endereco, PathArquivo)
                    Funcoes.GravaLogOperacao("", "", "Arquivo Subido: " & PathArquivo, ArquivoLogOperacao)

                    'Apagar o Arquivo 
                    Try
                        ' A failed delete is only logged. The file stays and is found again on the
                        ' next run, so it is uploaded again.
                        IO.File.Delete(PathArquivo)
                        Funcoes.GravaLogOperacao("", "", "Arquivo Deletado: " & PathArquivo, ArquivoLogOperacao)
                    Catch ex As Exception
                        Dim Erro As String = "Erro: ao Deletar Arquivos: " & PathArquivo & " Erro: " & ex.Message.Trim
                        Funcoes.GravaLogOperacao("", "", Erro, ArquivoLogOperacao)
                    End Try
                End If
            Next
            Ok = True

        Catch ex As Exception
            ' Reached on the first upload error: later files are not tried and Ok stays False.
            Funcoes.GravaLogOperacao("", "", "Erro ao Fazer o Upload do Arquivo " & PathArquivo & " - Erro: " & ex.Message.Trim, ArquivoLogOperacao)
        Finally

        End Try

        Return Ok
    End Function

#End Region


End Class
