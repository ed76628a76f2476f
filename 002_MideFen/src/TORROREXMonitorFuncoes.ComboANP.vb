' General helpers on the partial class, with no shared fields and no required call order. One
' fills a ComboBox with a fixed list of pipe-joined descriptions and codes. One stamps a status
' row in TORROREXAppMonitor over OLE DB. One appends a port to a server name, and one returns a
' fixed Oracle connection string. The largest runs a caller's SELECT and writes the result either
' to an Excel binary workbook, through the ODBC Excel driver, or to a CSV file through
' ExportarCSVGenerica.
Imports System.Web.Services
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.IO
Imports System.Math
Imports System.Data.Common
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports System.Net.Mime
Imports CrystalDecisions.Windows.Forms
Imports RestSharp
Imports RestSharp.Authenticators

Partial Public Class TORROREXMonitorFuncoes

#Region "FUNCOES GERAIS"
    ''' <summary>
    ''' Rebuilds the list from scratch on every call, so calling it twice never duplicates entries.
    ''' Each item is one string holding a description and a nine-digit code joined by a pipe, so
    ''' whatever reads the selected item gets both from the same text.
    ''' </summary>
    Public Sub CriaComboANP(ByRef combo As Windows.Forms.ComboBox, ByVal PrimeiroBranco As Boolean)
        combo.Items.Clear()

        ' With a leading blank, every real entry's SelectedIndex is one higher than without it, so
        ' index-based lookups depend on the flag passed here.
        If PrimeiroBranco = True Then
            combo.Items.Add("")
        End If
        ' Entries are added in this fixed order and shown in insertion order unless the ComboBox
        ' itself sorts; the text before the pipe is kept exactly as written.
        combo.Items.Add("ÁLCOOL MET?ICO|810201001")
        combo.Items.Add("BIODIESEL B100|820101001")
        combo.Items.Add("BIODIESEL FORA DE ESPECIFICA!O|820101010")
        combo.Items.Add("BRIGHT STOCK|610101009")
        combo.Items.Add("BUTADIENO|210202003")
        combo.Items.Add("BUTANO|210202001")
        combo.Items.Add("BUTANO ESPECIAL|210202002")
        combo.Items.Add("CICLO DIESEL|620501002")
        combo.Items.Add("CICLO OTTO|620501001")
        combo.Items.Add("CILINDRO I|610101005")
        combo.Items.Add("CILINDRO II|610101006")
        combo.Items.Add("CORRENTE DE MOTOSSERRA|620601003")
        combo.Items.Add("DERIVADOS LEVES INTERMEDIÁRIOS|340101002")
        combo.Items.Add("DERIVADOS PESADOS INTERMEDIÁRIOS|560101002")
        combo.Items.Add("DIESEL B S1800 PARA GERA!O DE ENERGIA EL?RICA|820101026")
        combo.Items.Add("DIESEL B S50 PARA GERA!O DE ENERGIA EL?RICA|820101032")
        combo.Items.Add("DIESEL B S500 PARA GERA!O DE ENERGIA EL?RICA|820101027")
        combo.Items.Add("DIESEL B10|820101004")
        combo.Items.Add("DIESEL B15|820101005")
        combo.Items.Add("DIESEL B2 ESPECIAL - 200 PPM ENXOFRE|820101022")
        combo.Items.Add("DIESEL B20 S1800 - ADITIVADO|820101014")
        combo.Items.Add("DIESEL B20 S1800 - COMUM|820101006")
        combo.Items.Add("DIESEL B20 S50 ADITIVADO|820101031")
        combo.Items.Add("DIESEL B20 S50 COMUM|820101030")
        combo.Items.Add("DIESEL B20 S500 - ADITIVADO|820101016")
        combo.Items.Add("DIESEL B20 S500 - COMUM|820101015")
        combo.Items.Add("DIESEL B30|820101025")
        combo.Items.Add("DIESEL B4 S1800 - ADITIVADO|820101007")
        combo.Items.Add("DIESEL B4 S1800 - COMUM|820101002")
        combo.Items.Add("DIESEL B4 S500 - ADITIVADO|820101009")
        combo.Items.Add("DIESEL B4 S500 - COMUM|820101008")
        combo.Items.Add("DIESEL MAR?IMO - DMA B2|820101017")
        combo.Items.Add("DIESEL MAR?IMO - DMA B5|820101018")
        combo.Items.Add("DIESEL MAR?IMO - DMB B2|820101019")
        combo.Items.Add("DIESEL MAR?IMO - DMB B5|820101020")
        combo.Items.Add("DIESEL NÁUTICO B2 ESPECIAL - 200 PPM ENXOFRE|820101021")
        combo.Items.Add("DMA - MGO|420201001")
        combo.Items.Add("DMB - MDO|420201003")
        combo.Items.Add("ENGRENAGENS E SISTEMAS CIRCULAT?IOS|620101002")
        combo.Items.Add("ESTAMPAGEM|620101007")
        combo.Items.Add("ETANO|210301001")
        combo.Items.Add("ETANOL ANIDRO|810102001")
        combo.Items.Add("ETANOL ANIDRO COM CORANTE|810102004")
        combo.Items.Add("ETANOL ANIDRO FORA DE ESPECIFICA!O|810102002")
        combo.Items.Add("ETANOL ANIDRO PADRÏ|810102003")
        combo.Items.Add("ETANOL HIDRATADO ADITIVADO|810101002")
        combo.Items.Add("ETANOL HIDRATADO COMUM|810101001")
        combo.Items.Add("ETANOL HIDRATADO FORA DE ESPECIFICA!O|810101003")
        combo.Items.Add("ETENO|210301002")
        combo.Items.Add("GÁS ÁCIDO|210302004")
        combo.Items.Add("GÁS COMBUST?EL|210101001")
        combo.Items.Add("GÁS DE XISTO|210302003")
        combo.Items.Add("GÁS INTERMEDIÁRIO|210302002")
        combo.Items.Add("GÁS LIQUEFEITO INTERMEDIÁRIO|210204001")
        combo.Items.Add("GÁS NATURAL COMPRIMIDO|220101003")
        combo.Items.Add("GÁS NATURAL LIQUEFEITO|220101004")
        combo.Items.Add("GÁS NATURAL SECO|220101002")
        combo.Items.Add("GÁS NATURAL ?IDO|220101001")
        combo.Items.Add("GÁS NATURAL VEICULAR|220101005")
        combo.Items.Add("GÁS NATURAL VEICULAR PADRÏ|220101006")
        combo.Items.Add("GAS?EOS|520101001")
        combo.Items.Add("GASOLINA A COMUM|320101001")
        combo.Items.Add("GASOLINA A FORA DE ESPECIFICA!O|320101003")
        combo.Items.Add("GASOLINA A PREMIUM|320101002")
        combo.Items.Add("GASOLINA AUTOMOTIVA PADRÏ|320103001")
        combo.Items.Add("GASOLINA C ADITIVADA|320102002")
        combo.Items.Add("GASOLINA C COMUM|320102001")
        combo.Items.Add("GASOLINA C FORA DE ESPECIFICA!O|320102004")
        combo.Items.Add("GASOLINA C PREMIUM|320102003")
        combo.Items.Add("GASOLINA DE AVIA!O|320201001")
        combo.Items.Add("GASOLINA DE AVIA!O FORA DE ESPECIFICA!O|320201002")
        combo.Items.Add("GASOLINA NATURAL (C5+)|220102001")
        combo.Items.Add("GASOLINA PARA EXPORTA!O|320301002")
        combo.Items.Add("GLP|210203001")
        combo.Items.Add("GLP FORA DE ESPECIFICA!O|210203002")
        combo.Items.Add("GRAXAS MINERAIS|650101001")
        combo.Items.Add("HIDRÁULICO|620101001")
        combo.Items.Add("HIDROGENADO LEVE|610201001")
        combo.Items.Add("HIDROGENADO M?IO|610201002")
        combo.Items.Add("HIDROGENADO PESADO|610201003")
        combo.Items.Add("ISOLANTE TIPO A|620101004")
        combo.Items.Add("ISOLANTE TIPO B|620101005")
        combo.Items.Add("L?UIDO DE GÁS NATURAL|220102002")
        combo.Items.Add("MACROOLEOSAS|640201001")
        combo.Items.Add("MICROOLEOSAS|640101001")
        combo.Items.Add("MOTORES 2 TEMPOS|620502001")
        combo.Items.Add("NEUTRO LEVE|610101002")
        combo.Items.Add("NEUTRO LEVE RR|610401002")
        combo.Items.Add("NEUTRO M?IO|610101003")
        combo.Items.Add("NEUTRO M?IO RR|610401003")
        combo.Items.Add("NEUTRO PESADO|610101004")
        combo.Items.Add("NEUTRO PESADO RR|610401004")
        combo.Items.Add("?EO COMBUST?EL A FORA DE ESPECIFICA!O|510101003")
        combo.Items.Add("?EO COMBUST?EL A1|510101001")
        combo.Items.Add("?EO COMBUST?EL A2|510101002")
        combo.Items.Add("?EO COMBUST?EL B FORA DE ESPECIFICA!O|510102003")
        combo.Items.Add("?EO COMBUST?EL B1|510102001")
        combo.Items.Add("?EO COMBUST?EL B2|510102002")
        combo.Items.Add("?EO COMBUST?EL MAR?IMO|510201001")
        combo.Items.Add("?EO COMBUST?EL MAR?IMO FORA DE ESPECIFICA!O|510201002")
        combo.Items.Add("?EO COMBUST?EL MAR?IMO MISTURA (MF)|510201003")
        combo.Items.Add("?EO COMBUST?EL PARA GERA!O EL?RICA|510301003")
        combo.Items.Add("?EO DE XISTO|560101001")
        combo.Items.Add("?EO DIESEL A S10|420105001")
        combo.Items.Add("?EO DIESEL A S1800 - ADITIVADO|420101005")
        combo.Items.Add("?EO DIESEL A S1800 - COMUM|420101004")
        combo.Items.Add("?EO DIESEL A S1800 - FORA DE ESPECIFICA!O|420101003")
        combo.Items.Add("?EO DIESEL A S50|420102006")
        combo.Items.Add("?EO DIESEL A S500 - ADITIVADO|420102005")
        combo.Items.Add("?EO DIESEL A S500 - COMUM|420102004")
        combo.Items.Add("?EO DIESEL A S500 - FORA DE ESPECIFICA!O|420102003")
        combo.Items.Add("?EO DIESEL AUTOMOTIVO ESPECIAL - ENXOFRE 200 PPM|420104001")
        combo.Items.Add("?EO DIESEL B S10 - ADITIVADO|820101033")
        combo.Items.Add("?EO DIESEL B S10 - COMUM|820101034")
        combo.Items.Add("?EO DIESEL B S1800 - ADITIVADO|820101011")
        combo.Items.Add("?EO DIESEL B S1800 - COMUM|820101003")
        combo.Items.Add("?EO DIESEL B S50 - ADITIVADO|820101028")
        combo.Items.Add("?EO DIESEL B S50 - COMUM|820101029")
        combo.Items.Add("?EO DIESEL B S500 - ADITIVADO|820101013")
        combo.Items.Add("?EO DIESEL B S500 - COMUM|820101012")
        combo.Items.Add("?EO DIESEL FORA DE ESPECIFICA!O|420301003")
        combo.Items.Add("?EO DIESEL MAR?IMO FORA DE ESPECIFICA!O|420201002")
        combo.Items.Add("?EO DIESEL NÁUTICO ESPECIAL - ENXOFRE 200 PPM|420202001")
        combo.Items.Add("?EO DIESEL PADRÏ|420301001")
        combo.Items.Add("?EOS BÁSICOS - GRUPO II|610601001")
        combo.Items.Add("?EOS BÁSICOS - GRUPO III|610701001")
        combo.Items.Add("?EOS COMBUST?EIS PARA EXPORTA!O|510301002")
        combo.Items.Add("?EOS EXTENSORES E PLASTIFICANTES|620601001")
        combo.Items.Add("?EOS LUB. PARAF E GRAXAS INTERMEDIÁRIOS|660101001")
        combo.Items.Add("?EOS LUBRIFICANTES FERROVIÁRIOS|620401001")
        combo.Items.Add("?EOS LUBRIFICANTES MAR?IMOS|620301001")
        combo.Items.Add("?EOS LUBRIFICANTES PARA AVIA!O|620201001")
        combo.Items.Add("?EOS LUBRIFICANTES USADOS OU CONTAMINADOS|630101001")
        combo.Items.Add("OUTRAS GASOLINAS|320301001")
        combo.Items.Add("OUTRAS GASOLINAS AUTOMOTIVAS|320103002")
        combo.Items.Add("OUTRAS GRAXAS|650101002")
        combo.Items.Add("OUTRAS PARAFINAS|640401001")
        combo.Items.Add("OUTROS ALCO?S|810201002")
        combo.Items.Add("OUTROS DERIVADOS LEVES|340101003")
        combo.Items.Add("OUTROS DERIVADOS PESADOS|560101003")
        combo.Items.Add("OUTROS GASES|210302001")
        combo.Items.Add("OUTROS GASES LIQUEFEITOS|210204002")
        combo.Items.Add("OUTROS NAFT?ICOS|610201004")
        combo.Items.Add("OUTROS ?EOS COMBUST?EIS|510301001")
        combo.Items.Add("OUTROS ?EOS DIESEL|420301002")
        combo.Items.Add("OUTROS ?EOS LUBRIFICANTES ACABADOS|620601004")
        combo.Items.Add("OUTROS ?EOS LUBRIFICANTES AUTOMOTIVOS|620505001")
        combo.Items.Add("OUTROS ?EOS LUBRIFICANTES BÁSICOS|610501001")
        combo.Items.Add("OUTROS ?EOS LUBRIFICANTES INDUSTRIAIS|620101008")
        combo.Items.Add("OUTROS PARAF?ICOS|610101010")
        combo.Items.Add("OUTROS SINT?ICOS|610302001")
        combo.Items.Add("POLIALFAOLEFINA|610301001")
        combo.Items.Add("PROCESSO|620101003")
        combo.Items.Add("PROPANO|210201001")
        combo.Items.Add("PROPANO ESPECIAL|210201002")
        combo.Items.Add("PROPENO|210201003")
        combo.Items.Add("PULVERIZA!O AGR?OLA|620601002")
        combo.Items.Add("RES?UO AROMÁTICO (RARO)|550101001")
        combo.Items.Add("RES?UO ASFÁLTICO(RASF)|550101005")
        combo.Items.Add("RES?UO ATMOSF?ICO (RAT)|550101002")
        combo.Items.Add("RES?UO DE VÁCUO|550101003")
        combo.Items.Add("RES?UO DE VÁCUO DE ALTO TEOR DE ENXOGRE|550101004")
        combo.Items.Add("SPINDLE|610101001")
        combo.Items.Add("SPINDLE RR|610401001")
        combo.Items.Add("T?TIL / AMACIANTE DE FIBRAS|620101006")
        combo.Items.Add("TRANSMISSÏ AUTOMÁTICA|620504001")
        combo.Items.Add("TRANSMISS?S E SISTEMAS HIDRÁULICOS|620503001")
        combo.Items.Add("TURBINA LEVE|610101007")
        combo.Items.Add("TURBINA PESADO|610101008")
        combo.Items.Add("VASELINA|640301001")

    End Sub

    ''' <summary>
    ''' Returns True when the UPDATE ran without an exception, or when no server ID is given. Any
    ''' exception is caught and reported only as False; the caller gets no message.
    ''' </summary>
    Public Function AtualizaTORROREXAppMonitor(ByVal ConnectionStringDB2 As String, ByVal IDServidorAPP As String, ByVal StatusCorrente As String, ByVal Info As String) As Boolean
        Dim TUDO_CERTO As Boolean = False
        ' A blank or all-space ID skips the database entirely and still counts as success, so
        ' callers without a configured server never fail here.
        If IDServidorAPP.Trim.Length = 0 Then
            TUDO_CERTO = True
            Return TUDO_CERTO
        End If
        Dim DB As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim DA As New OleDbDataAdapter
        Dim strSQL As String = ""
        DB.ConnectionString = ConnectionStringDB2
        CMD.Connection = DB
        Try
            ' The connection is created per call and closed in Finally, so nothing stays open
            ' between pings.
            If DB.State = ConnectionState.Closed Then DB.Open()
            strSQL = "update TORROREXAppMonitor set "
            ' Each value goes through aspas before being joined into the SQL text; the statement
            ' is built by concatenation, not parameters.
            strSQL = strSQL & "StatusCorrente = " & aspas(StatusCorrente) & ","
            ' getdate() is evaluated by the database server, so the ping time is the server's
            ' clock, not this machine's.
            strSQL += "DataHoraUltimoPing = getdate(),"
            strSQL = strSQL & "Info = " & aspas(Info)
            strSQL = strSQL & " where IDServidorAPP = " & aspas(IDServidorAPP)

            CMD.CommandText = strSQL
            ' A timeout of 0 makes the command wait without limit, so a blocked row can hold this
            ' call indefinitely.
            CMD.CommandTimeout = 0
            CMD.ExecuteNonQuery()

            ' Reached only after ExecuteNonQuery returns; an UPDATE that matches no row still
            ' reaches it and returns True.
            TUDO_CERTO = True
        Catch ex As Exception

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return TUDO_CERTO
    End Function

    ''' <summary>
    ''' Adds ",port" to a server name that has no comma yet, which is the SQL Server form for an
    ''' explicit port. For example, "SRV01" gives "SRV01,1433" by default, "SRV01" with port ""
    ''' gives "SRV01,21433", and "SRV01,1500" comes back unchanged.
    ''' </summary>
    Public Function NormalizaNomeServidorComPorta(ByVal _NomeServidor As String, Optional ByVal _PortaIP As String = "1433") As String
        ' The comma check uses the trimmed name, but the comparison with the hard-coded address
        ' uses the untrimmed one. A name equal to that address is returned as is, without a port.
        ' And evaluates both sides, so a Nothing name throws rather than short-circuiting.
        If _NomeServidor.Trim().IndexOf(",") < 0 And (_NomeServidor <> "192.168.230.24") Then
            If _PortaIP.Trim().Length <> 0 Then
                _NomeServidor = _NomeServidor.Trim() & "," & _PortaIP.Trim()
            Else
                ' An explicitly blank port falls back to 21433, not to the 1433 default of the
                ' parameter.
                _NomeServidor = _NomeServidor.Trim() & ",21433"
            End If
        End If
        Return _NomeServidor
    End Function

    ''' <summary>
    ''' Returns True only when the export finished. The path is ByRef: on entry it may be blank,
    ''' which asks the user via a dialog, and on a successful return it holds the file actually
    ''' written. Errors in the non-CSV path are rethrown after cleanup rather than returned as
    ''' False.
    ''' </summary>
    Public Function ExportSQL2XLS(ByRef DB As OleDbConnection, ByVal ConnectionStringDB As String, ByRef PathNomeArquivoXLS As String, ByVal strSelectSQL As String, ByVal CSV As Boolean) As Boolean
        Dim TUDO_CERTO As Boolean = False
        Dim SaveDialog1 As New SaveFileDialog()
        If PathNomeArquivoXLS.Trim().Length = 0 Then

            SaveDialog1.FileName = ""
            If Not CSV Then
                SaveDialog1.DefaultExt = "xlsb"
                SaveDialog1.Filter = "Planilha Excel|*.XLS*"
            Else
                SaveDialog1.DefaultExt = "csv"
                SaveDialog1.Filter = "CSV Excel|*.CSV"
            End If


            ' Cancelling shows a message and jumps to Sair, so the function returns False and the
            ' path stays blank.
            If SaveDialog1.ShowDialog() = DialogResult.OK Then
                PathNomeArquivoXLS = SaveDialog1.FileName
            Else
                MsgBox("Nenhuma Pasta/Arquivo Selecionado Para Salvar!", vbExclamation + vbOKOnly, "MENSAGEM")
                GoTo Sair
            End If
        End If

        Dim PathNomeArquivoCSV As String = ""
        If Not CSV Then
            ' Forces the binary workbook extension. For example, "rel.xlsx" becomes "rel.xlsb" and
            ' "rel.xls" becomes "rel.xlsb". Replace is case-sensitive, so "rel.XLS" is left as is.
            PathNomeArquivoXLS = PathNomeArquivoXLS.Replace(".xlsx", ".xlsb")
            ' The check stops ".xlsb" from becoming ".xlsbb", because ".xls" is a prefix of
            ' ".xlsb".
            If PathNomeArquivoXLS.IndexOf(".xlsb") = -1 Then
                PathNomeArquivoXLS = PathNomeArquivoXLS.Replace(".xls", ".xlsb")
            End If
            ' PathNomeArquivoCSV takes the path of the file the driver writes, and is handed back
            ' on return.
            PathNomeArquivoCSV = PathNomeArquivoXLS
        Else
            PathNomeArquivoCSV = PathNomeArquivoXLS.Trim()
        End If
        ' The old file is removed first because the driver creates the sheet with CREATE TABLE,
        ' which would clash with a sheet already in the file. A failed delete, for example a file
        ' still open in Excel, surfaces as an exception.
        If System.IO.File.Exists(PathNomeArquivoXLS) Then
            Try
                System.IO.File.Delete(PathNomeArquivoXLS)
            Catch ex As Exception
                Throw New Exception("Erro ao Excluir a Planilha Ja Existente. Verifique se a mesma não se Encontra Aberta no Excel")
            End Try
        End If

        Dim DBOBDC As New System.Data.Odbc.OdbcConnection
        Dim CMDOBDC = DBOBDC.CreateCommand()
        Dim DB2 As New OleDbConnection
        Dim CMD2 As New OleDbCommand
        Dim STR_INSERT As String = ""
        ' With no connection given, a new one is opened from the connection string. Otherwise the
        ' caller's connection object itself is used, not a copy.
        If DB Is Nothing Then
            DB2.ConnectionString = ConnectionStringDB
            If DB2.State = ConnectionState.Closed Then DB2.Open()
        Else
            DB2 = DB
        End If
        CMD2.Connection = DB2
        If Not CSV Then
            Dim dr As OleDbDataReader = Nothing
            Try
            ' Opens the target workbook through the ODBC Excel driver in read/write mode, so the
            ' driver creates and fills the file at this path.
            Dim ConnectionStringXLSB As Object = "Driver={Microsoft Excel Driver (*.xls, *.xlsx, *.xlsm, *.xlsb)};DBQ=" & PathNomeArquivoXLS & ";FIL=Excel 12.0;Mode=ReadWrite;ReadOnly=false;Extended Properties=HDR=YES)"
            DBOBDC.ConnectionString = ConnectionStringXLSB
            Try
                DBOBDC.Open()
            Catch ex As Exception
                ' Any failure to open the driver is replaced by this version message, and the
                ' original exception text is lost.
                Throw New Exception("Problema na Versão do Driver ODBC Microsoft Excel Driver. Verifique a versão do Excel x MS Framework x Drives ODBC.")
            End Try
            CMD2.CommandTimeout = 0
            CMD2.CommandText = strSelectSQL
            dr = CMD2.ExecuteReader()

            Dim Client As String = ""
            Dim Address As String = ""
            ' Builds two lists from the reader's schema: column definitions for CREATE TABLE, and
            ' bracketed names for INSERT. Types map to DATETIME, NUMBER for Byte, Int16, Int32,
            ' Int64, Double and Decimal, or VARCHAR for everything else, including Single and
            ' Boolean.
            For i As Integer = 0 To dr.FieldCount - 1
                Client += "[" & dr.GetName(i) & "]"
                Dim TIPOCAMPO As String = dr.GetFieldType(i).Name

                If TIPOCAMPO.ToUpper = "DATETIME".ToUpper Then
                    TIPOCAMPO = "DATETIME"
                ElseIf TIPOCAMPO = "Byte" Then
                    TIPOCAMPO = "NUMBER"
                ElseIf TIPOCAMPO = "Int16" Then
                    TIPOCAMPO = "NUMBER"
                ElseIf TIPOCAMPO = "Int32" Then
                    TIPOCAMPO = "NUMBER"
                ElseIf TIPOCAMPO = "Int64" Then
                    TIPOCAMPO = "NUMBER"
                ElseIf TIPOCAMPO = "Double" Then
                    TIPOCAMPO = "NUMBER"
                ElseIf TIPOCAMPO = "Decimal" Then
                    TIPOCAMPO = "NUMBER"
                Else
                    TIPOCAMPO = "VARCHAR"
                End If

                Client += " " & TIPOCAMPO & ","
                Address += "[" & dr.GetName(i) & "]" & ","
            Next
            ' Drops the trailing comma; both strings end with "," and no spaces, so Length - 1
            ' cuts exactly that character. For example, columns ID (Int32) and Nome (String) give
            ' "[ID] NUMBER,[Nome] VARCHAR" and "[ID],[Nome]".
            If Not Client.Trim.Length = 0 Then
                Client = Client.Substring(0, Client.Trim().Length - 1)
                Address = Address.Substring(0, Address.Trim().Length - 1)
            End If

            ' The driver treats the table named Tabela as a worksheet of that name in the new
            ' workbook.
            CMDOBDC.CommandText = "create table Tabela (" & Client & " )"
            CMDOBDC.ExecuteNonQuery()

            ' Writes one INSERT per source row, so export time grows with the row count. DBNull
            ' becomes the literal NULL, and every other value goes through aspas, joined into a
            ' SELECT list.
            While dr.Read()
                Dim LINHA As String = ""
                For i As Integer = 0 To dr.FieldCount - 1
                    If IsDBNull(dr(i)) Then LINHA += "NULL," Else LINHA = LINHA & aspas(dr(i)) & ","
                Next
                LINHA = LINHA.Substring(0, LINHA.Trim.Length - 1)

                ' Produces, for example, insert into Tabela ([ID],[Nome]) Select 1,'X', depending
                ' on what aspas returns for each value.
                STR_INSERT = "insert into Tabela (" & Address & ") Select " & LINHA
                CMDOBDC.CommandText = STR_INSERT
                CMDOBDC.ExecuteNonQuery()

            End While
            dr.Close()

            TUDO_CERTO = True
            Finally
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                If DBOBDC.State = ConnectionState.Open Then DBOBDC.Close()
                If DB2.State = ConnectionState.Open Then DB2.Close()
            End Try
        Else
            Dim DGV As New DataGridView
            Dim DS As New DataSet
            Dim DA As New OleDbDataAdapter
            CMD2.CommandText = strSelectSQL
            DA.SelectCommand = CMD2
            Try
            ' DataAdapter.Fill opens a closed connection itself and closes it again, so a caller's
            ' closed connection also works here.
            DA.Fill(DS, "Tabela")
            Dim ExportarCSV As New ExportarCSVGenerica
            ' Only the first table of the DataSet, the query result, is written to the CSV path.
            ExportarCSV.Salvar(PathNomeArquivoCSV, DS.Tables(0))
            TUDO_CERTO = True
            Finally
                ' Unlike the workbook branch, the connection is closed here only when this method
                ' opened it, leaving a caller's connection in its prior state.
                If DB Is Nothing AndAlso DB2.State = ConnectionState.Open Then DB2.Close()
            End Try


        End If
        ' Hands the final path back through the ByRef parameter: the .xlsb name for a workbook, or
        ' the trimmed path for CSV.
        PathNomeArquivoXLS = PathNomeArquivoCSV

' Jump target for a cancelled save dialog, which skips all export work and returns False.
Sair:

        Return TUDO_CERTO
    End Function


    ''' <summary>
    ''' Returns one fixed connection string for the Oracle OLE DB provider, whose Data Source lists
    ''' three host entries on port 1521 under a single service name. The result is the same for any
    ''' arguments.
    ''' </summary>
    Public Function DescobreConnectionStringExterna(ByVal ConnectionStringMYGASGER As String, ByVal CaixaEntrada As String) As String

        Dim ConnectionString As String = ""

        ConnectionString = "Provider=OraOLEDB.Oracle; Data Source=(DESCRIPTION=(ADDRESS_LIST=(ADDRESS=(HOST=10.110.163.3)(PORT=1521)(PROTOCOL=TCP))(ADDRESS=(HOST=10.110.163.36)(PORT=1521)(PROTOCOL=TCP))(ADDRESS=(HOST=10.110.163.53)(PORT=1521)(PROTOCOL=TCP)))(CONNECT_DATA=(SERVICE_NAME=servico.banco.example))); User Id=<USUARIO>;Password=<SENHA>;"

        ConnectionString = ConnectionString

        Return ConnectionString

    End Function


#End Region

End Class
