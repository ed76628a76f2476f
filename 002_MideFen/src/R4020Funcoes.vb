' Reads withholding-event records from tables named R4020REINF, R4020REINFIdePgto and
' R4020REINFInfoPgto through OleDb and exposes them as public fields and DataSets for the screens.
' Every query shares one connection, one command and the SQL string, and is filtered by ID, Ano,
' Mes and the first seven characters of CaixaEntrada, so callers set those fields first. The usual
' order is BuscaRegistroIDR4020 for the header, which then loads the IdePgto list. After that
' comes BuscaRegistrosIDR4020InfoPgto for one IdePgto sequence, then Retencoes or InfoProcJud for
' one pair of sequences. Each method opens the connection only if it is closed, closes it in
' Finally and rethrows errors as a plain Exception with a Portuguese prefix.
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class R4020Funcoes

    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Connection string used by every query in this class; it is assigned to DB only when the
    ''' connection is about to be opened.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Only the first seven characters take part in the filters, so two inbox values that share
    ''' that prefix select the same rows.
    ''' </summary>
    Public CaixaEntrada As String = ""

    ''' <summary>
    ''' One connection and one command are reused by all methods, so each call clears the parameters
    ''' and must finish before the next query is built on this instance.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Public dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Holds the reader of the current single-record query; it is closed before another command
    ''' runs on the same connection.
    ''' </summary>
    Public RS As OleDbDataReader

    Public SQL As String
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""

    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    Public perApur As String = ""
    Public tpInsc As String = ""

    Public nrInsc As String = ""
    Public natJur As String = ""
    Public tpInscEstab As String = ""

    Public nrInscEstab As String = ""

    Public cnpjBenef As String = ""
    Public nmBenef As String = ""
    Public isenImun As String = ""
    Public ideEvtAdic As String = ""

    ''' <summary>
    ''' Refilled by BuscaRegistrosIDR4020IdePgto into table "IdePgto" and by
    ''' BuscaRegistrosIDR4020InfoPgto into table "InfoPgto".
    ''' </summary>
    Public DataSetIdePgto As New DataSet
    Public DataSetInfoPgto As New DataSet

    'retencoes
    Public retencoes_vlrBaseIR As String = ""
    ''' <summary>
    ''' Text copies of the InfoPgto columns of the same name; BuscaRegistroIDR4020Retencoes resets
    ''' them to empty before reading.
    ''' </summary>
    Public retencoes_vlrIR As String = ""
    Public retencoes_vlrBaseAgreg As String = ""
    Public retencoes_vlrAgreg As String = ""
    Public retencoes_vlrBaseCSLL As String = ""
    Public retencoes_vlrCSLL As String = ""
    Public retencoes_vlrBaseCofins As String = ""
    Public retencoes_vlrCofins As String = ""
    Public retencoes_vlrBasePP As String = ""
    Public retencoes_vlrPP As String = ""

    Public DataSetInfoProcRet As New DataSet
    Public infoProcJud_nrProc As String
    Public infoProcJud_indOrigRec As String
    Public infoProcJud_cnpjOrigRecurso As String
    Public infoProcJud_desc As String
    Public infoProcJud_vlrDespCustas As String
    Public infoProcJud_vlrDespAdvogados As String

    Public DataSetInfoProcJudIdeAdv As New DataSet

    Public infoPgtoExt_indNIF As String
    Public infoPgtoExt_nifBenef As String
    Public infoPgtoExt_relFontPg As String
    Public infoPgtoExt_frmTribut As String
    Public infoPgtoExt_dscLograd As String
    Public infoPgtoExt_nrLograd As String
    Public infoPgtoExt_complem As String
    Public infoPgtoExt_bairro As String
    Public infoPgtoExt_cidade As String
    Public infoPgtoExt_estado As String
    Public infoPgtoExt_codPostal As String
    Public infoPgtoExt_telef As String


    Public MensagemErro As String = ""

    Public Usuario As String = ""
    ''' <summary>
    ''' Defaults to "Manual" for new records and is replaced by the stored value when
    ''' BuscaRegistroIDR4020 finds a row.
    ''' </summary>
    Public OrigemRegistro As String = "Manual"
    Public ReferenciaOrigemRegistro As String = ""
    Public XMLEvt As String = ""

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, so callers add values in exactly the order the
    ''' placeholders appear in SQL. A Nothing value is sent as an empty string instead of a missing
    ''' value.
    ''' </summary>
    Private Sub AdicionaParametro(ByVal valor As Object)
        If valor Is Nothing Then
            valor = String.Empty
        End If
        cmd.Parameters.AddWithValue("?", valor)
    End Sub

    Public Sub PreencheGridRegistrosGravados(ByRef datagridview As DataGridView)
        Dim Ds As DataSet
        Dim da As OleDbDataAdapter
        Try
            ' Detaching the grid first keeps it from showing the previous table if the query below
            ' fails.
            datagridview.DataSource = Nothing

            If DB.State = ConnectionState.Closed Then

                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            SQL = "select r.ID, "
            SQL &= "r.indRetif as [Tipo de arquivo], "
            SQL &= "r.nrRecibo as [Número do Recibo (retificação)], "
            SQL &= "r.nrInscEstab as [CNPJ Estab.], "
            SQL &= "c.Nome as [Razão Social Estab.], "
            SQL &= "r.cnpjBenef as [CPF do beneficiário do pagamento], "
            SQL &= "r.nmBenef as [Nome do beneficiário], "
            ' Style 103 renders perApur as dd/mm/yyyy; taking the rightmost seven characters
            ' leaves mm/yyyy.
            SQL &= "RIGHT(CONVERT(VARCHAR(10), r.perApur, 103) , 7) as [Ano/Mês de referência], "
            SQL &= "r.DataHoraCriacao as [Data/Hora da criação], "
            SQL &= "r.Usuario, "
            ' Enviado is 'S' when a transmission log row for the same record, period, inbox prefix
            ' and environment matches one of three status combinations. These are no protocol with
            ' both status codes '0', a protocol with cdStatus '2' and cdStatusEve '0', or a
            ' protocol with cdStatus '1' and an empty cdStatusEve; otherwise the column is 'N'.
            SQL &= "Enviado = case "
            SQL &= "    when exists (select ID from REINFLogTransmissao l "
            SQL &= "            where "
            SQL &= "                l.ID = r.ID "
            ' In SQL Server a start of 0 with length 8 returns the first seven characters. For
            ' inbox "ABCDEFGHIJ" both sides compare "ABCDEFG", which matches Mid(CaixaEntrada, 1,
            ' 7) on the client.
            SQL &= "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL &= "                and l.Ano = r.Ano "
            SQL &= "                and l.Mes = r.Mes "
            SQL &= "                and l.tpAmb = ?"
            ' This value is the first parameter because its placeholder comes before the Ano, Mes
            ' and inbox placeholders in the text.
            AdicionaParametro(Diversos.Reinv_var_tpAmb)
            SQL &= "                and (    (isnull(l.NumeroProtocolo,'') =  '' and l.cdStatus = '0' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL &= "                    ) "
            SQL &= "                ) "
            SQL &= "    then 'S' "
            SQL &= "    else 'N' end, "
            SQL &= "r.OrigemRegistro as [Origem Reg.], "
            SQL &= "XMLEvt "
            ' The comma join with the Identificacao condition drops records whose establishment
            ' has no row in TORROREXCaixaEntrada. NOLOCK reads without waiting on other
            ' transactions' locks.
            SQL &= " from R4020REINF r with (NOLOCK), "
            SQL &= " TORROREXCaixaEntrada c with (NOLOCK)"
            SQL &= " where r.nrInscEstab = c.Identificacao "
            SQL &= " and r.Ano = ?"
            AdicionaParametro(Me.Ano)
            SQL &= " and r.Mes = ?"
            AdicionaParametro(Me.Mes)
            SQL &= " and SUBSTRING(r.CaixaEntrada,0,8) = ?"
            ' Mid returns the whole string when it is shorter than seven characters, so "ABC"
            ' filters on "ABC".
            AdicionaParametro(Mid(Me.CaixaEntrada, 1, 7))
            cmd.CommandText = SQL

            ' A fresh DataSet per call gives the grid a new table instead of appending rows to the
            ' previous result.
            Ds = New DataSet
            da = New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(Ds, "Eventos")

            datagridview.DataSource = Ds.Tables("Eventos")

        Catch ex As OleDbException
            ' Callers receive only a plain Exception whose message carries this prefix, so they
            ' cannot catch OleDbException directly.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Clearing here too leaves no stale parameters for the next method that reuses cmd.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header fields of the record whose ID is in Me.ID, then loads its IdePgto rows.
    ''' </summary>
    Public Sub BuscaRegistroIDR4020()

        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            SQL = "select * FROM R4020REINF"
            SQL &= " where ID = ?"
            AdicionaParametro(Me.ID)
            SQL &= " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            ' Each row overwrites the fields, so the last row read wins. When no row exists, every
            ' field keeps its earlier value.
            While RS.Read()
                ID = RS("ID")
                indRetif = RS("indRetif").ToString.Trim
                nrRecibo = RS("nrRecibo").ToString.Trim
                perApur = RS("perApur").ToString.Trim
                tpInsc = RS("tpInsc").ToString.Trim
                nrInsc = RS("nrInsc").ToString.Trim
                natJur = RS("natJur").ToString.Trim
                tpInscEstab = RS("tpInscEstab").ToString.Trim
                nrInscEstab = RS("nrInscEstab").ToString.Trim
                cnpjBenef = RS("cnpjBenef").ToString.Trim
                nmBenef = RS("nmBenef").ToString.Trim
                isenImun = RS("isenImun").ToString.Trim
                ideEvtAdic = RS("ideEvtAdic").ToString.Trim
                XMLEvt = RS("XMLEvt").ToString.Trim
                ' Ano and Mes come from the stored row and are the values the IdePgto query below
                ' filters on.
                Ano = RS("Ano").ToString.Trim
                Mes = RS("Mes").ToString.Trim
                OrigemRegistro = RS("OrigemRegistro").ToString.Trim
                ReferenciaOrigemRegistro = RS("ReferenciaOrigemRegistro").ToString.Trim
            End While
            ' The reader must be closed before the nested query runs its own command on this
            ' connection.
            RS.Close()

            ' The nested call closes DB in its own Finally, so the outer Finally finds it closed
            ' and skips Close.
            BuscaRegistrosIDR4020IdePgto()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lists the IdePgto rows (sequence, natRend, observ) of the current record into
    ''' DataSetIdePgto.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4020IdePgto()

        Try
            ' Fill appends to an existing table, so the DataSet is emptied first to avoid doubled
            ' rows on repeat calls.
            DataSetIdePgto.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " natRend,"
            SQL &= " observ"

            SQL &= " from R4020REINFIdePgto b with (NOLOCK)"
            SQL &= " where ID = ?"
            AdicionaParametro(Me.ID)
            SQL &= " and Ano = ?"
            AdicionaParametro(Me.Ano)
            SQL &= " and Mes = ?"
            AdicionaParametro(Me.Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = ?"
            AdicionaParametro(Mid(Me.CaixaEntrada, 1, 7))

            SQL &= " order by ID, Sequencial asc "
            cmd.CommandText = SQL

            ' The shared public dtAdapter is pointed at cmd here; BuscaRegistrosIDR4020InfoPgto
            ' repoints it the same way.
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetIdePgto, "IdePgto")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills DataSetInfoPgto with the payment rows that belong to one IdePgto sequence of the
    ''' current record.
    ''' </summary>
    Public Sub BuscaRegistrosIDR4020InfoPgto(ByVal Sequencial_idePgto As String)

        Try

            DataSetInfoPgto.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " Sequencial_idePgto,"
            SQL &= " dtFG,"
            SQL &= " vlrBruto,"
            SQL &= " indFciScp, "
            SQL &= " nrInscFciScp, "
            SQL &= " percSCP, "
            SQL &= " indJud, "
            SQL &= " paisResidExt"

            SQL &= " from R4020REINFInfoPgto b with (NOLOCK)"
            SQL &= " where ID = ?"
            AdicionaParametro(Me.ID)
            SQL &= " and Ano = ?"
            AdicionaParametro(Me.Ano)
            SQL &= " and Mes = ?"
            AdicionaParametro(Me.Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = ?"
            AdicionaParametro(Mid(Me.CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_idePgto = ?"
            ' This last parameter narrows the rows to the IdePgto entry chosen by the caller,
            ' usually a Sequencial from the "IdePgto" table.
            AdicionaParametro(Sequencial_idePgto)
            SQL &= " order by ID, Sequencial asc "
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoPgto, "InfoPgto")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the retention values of one InfoPgto row, identified by its IdePgto sequence and its
    ''' own Sequencial.
    ''' </summary>
    Public Sub BuscaRegistroIDR4020Retencoes(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            ' Reset first so that, when no row matches, the fields are empty instead of holding
            ' values from a previously read payment.
            retencoes_vlrBaseIR = String.Empty
            retencoes_vlrIR = String.Empty
            retencoes_vlrBaseAgreg = String.Empty
            retencoes_vlrAgreg = String.Empty
            retencoes_vlrBaseCSLL = String.Empty
            retencoes_vlrCSLL = String.Empty
            retencoes_vlrBaseCofins = String.Empty
            retencoes_vlrCofins = String.Empty
            retencoes_vlrBasePP = String.Empty
            retencoes_vlrPP = String.Empty

            ' Retention values are columns of the InfoPgto row itself, so the query reads that
            ' table with the full key.
            SQL = "select * "
            SQL &= " from R4020REINFInfoPgto b with (NOLOCK)"
            SQL &= " where ID = ?"
            AdicionaParametro(Me.ID)
            SQL &= " and Ano = ?"
            AdicionaParametro(Me.Ano)
            SQL &= " and Mes = ?"
            AdicionaParametro(Me.Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = ?"
            AdicionaParametro(Mid(Me.CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_idePgto = ?"
            AdicionaParametro(Sequencial_idePgto)
            SQL &= " and Sequencial = ?"
            AdicionaParametro(Sequencial_infoPgto)


            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()

            ' The key should match one row; if several match, the last one read sets the fields.
            While RS.Read()

                retencoes_vlrBaseIR = RS("retencoes_vlrBaseIR").ToString.Trim
                retencoes_vlrIR = RS("retencoes_vlrIR").ToString.Trim
                retencoes_vlrBaseAgreg = RS("retencoes_vlrBaseAgreg").ToString.Trim
                retencoes_vlrAgreg = RS("retencoes_vlrAgreg").ToString.Trim
                retencoes_vlrBaseCSLL = RS("retencoes_vlrBaseCSLL").ToString.Trim
                retencoes_vlrCSLL = RS("retencoes_vlrCSLL").ToString.Trim
                retencoes_vlrBaseCofins = RS("retencoes_vlrBaseCofins").ToString.Trim
                retencoes_vlrCofins = RS("retencoes_vlrCofins").ToString.Trim
                retencoes_vlrBasePP = RS("retencoes_vlrBasePP").ToString.Trim
                retencoes_vlrPP = RS("retencoes_vlrPP").ToString.Trim
            End While
            RS.Close()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the judicial-process fields of one InfoPgto row, keyed the same way as
    ''' BuscaRegistroIDR4020Retencoes.
    ''' </summary>
    Public Sub BuscaRegistroIDR4020InfoProcJud(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            cmd.Parameters.Clear()

            ' Cleared up front so a missing row yields empty strings for the caller.
            infoProcJud_nrProc = String.Empty
            infoProcJud_indOrigRec = String.Empty
            infoProcJud_cnpjOrigRecurso = String.Empty
            infoProcJud_desc = String.Empty
            infoProcJud_vlrDespCustas = String.Empty
            infoProcJud_vlrDespAdvogados = String.Empty

            ' The process data is stored as infoProcJud_ columns on the InfoPgto row, so this
            ' query repeats the Retencoes key with the same six parameters in the same order.
            SQL = "select * "
            SQL &= " from R4020REINFInfoPgto b with (NOLOCK)"
            SQL &= " where ID = ?"
            AdicionaParametro(Me.ID)
            SQL &= " and Ano = ?"
            AdicionaParametro(Me.Ano)
            SQL &= " and Mes = ?"
            AdicionaParametro(Me.Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = ?"
            AdicionaParametro(Mid(Me.CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_idePgto = ?"
            AdicionaParametro(Sequencial_idePgto)
            SQL &= " and Sequencial = ?"
            AdicionaParametro(Sequencial_infoPgto)


            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()

            While RS.Read()

                infoProcJud_nrProc = RS("infoProcJud_nrProc").ToString.Trim
                infoProcJud_indOrigRec = RS("infoProcJud_indOrigRec").ToString.Trim
                infoProcJud_cnpjOrigRecurso = RS("infoProcJud_cnpjOrigRecurso").ToString.Trim
                infoProcJud_desc = RS("infoProcJud_desc").ToString.Trim
                infoProcJud_vlrDespCustas = RS("infoProcJud_vlrDespCustas").ToString.Trim
                infoProcJud_vlrDespAdvogados = RS("infoProcJud_vlrDespAdvogados").ToString.Trim

            End While
            ' Closing the reader before Finally closes the connection releases it for the next
            ' query on the shared command.
            RS.Close()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
End Class
