Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Keeps one R4080 event in public fields and moves it between the centralizer database, the forms'
''' grids and an XML file. The fields hold the header values plus three DataSets for the ideRend,
''' infoRec and infoProcRet levels. Every method runs on the single shared connection and command
''' below. Each one opens the connection when it is closed and closes it in Finally. Callers set
''' ConnectionStringCENTRALIZADOR, CaixaEntrada, Ano, Mes and ID before any query, because every
''' filter is built from these fields. Errors are rethrown as plain Exception with a prefixed
''' message.
''' </summary>
Public Class R4080Funcoes

    ''' <summary>
    ''' Helper instance used for every value spliced into SQL (aspas, SQLDate, SQLDecimal) and for
    ''' MyVal when reading amounts and the competence.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Shared by every method. A nested call reuses the same open connection: BuscaRegistroIDR4080
    ''' calls BuscaRegistroIDR4080IdeRend, and GeraR4080XML calls the InfoRec and InfoProcRet
    ''' loaders. The inner method's Finally closes the connection before control returns to the
    ''' caller.
    ''' </summary>
    Dim DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' One command reused for every statement. Its CommandText is overwritten each time, and its
    ''' Transaction is reset to Nothing after each transactional save.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand
    Dim objTran As OleDb.OleDbTransaction
    ''' <summary>
    ''' Reused by BuscaRegistroIDR4080InfoRec and BuscaRegistroIDR4080InfoProcRet; whichever ran
    ''' last leaves its SelectCommand here.
    ''' </summary>
    Public dtAdapter As New OleDbDataAdapter()
    ''' <summary>
    ''' Holds the open reader between ExecuteReader and Close. It shares the one connection, so it
    ''' must be closed before another command runs on DB; each method closes it before its next
    ''' query or nested call.
    ''' </summary>
    Public RS As OleDbDataReader
    ''' <summary>
    ''' Last statement built by any method. Because it is a field, after an exception it still holds
    ''' the text that was being run.
    ''' </summary>
    Public SQL As String
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""

    ''' <summary>
    ''' Event key and header values. Every child-table filter identifies an event by ID, Ano, Mes
    ''' and the first seven characters of CaixaEntrada. The header delete in SalvaR4080 and the
    ''' update in SalvaXML use ID, Ano and Mes alone.
    ''' </summary>
    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    ''' <summary>
    ''' Kept as text: read from the database with ToString and turned back into a date with CDate in
    ''' GeraR4080XML and ValidaConteudo, so it must stay in a form CDate accepts under the current
    ''' culture.
    ''' </summary>
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public tpInscEstab As String = ""
    Public nrInscEstab As String = ""
    Public cnpjFont As String = ""
    ''' <summary>
    ''' Filled by the BuscaRegistro loaders. Clear empties the rows but keeps the table, so
    ''' Tables(0) stays valid after the first fill. GeraR4080XML reads DataSetIdeRend.Tables(0)
    ''' directly, so BuscaRegistroIDR4080 or BuscaRegistroIDR4080IdeRend must have run first.
    ''' </summary>
    Public DataSetIdeRend As New DataSet
    Public DataSetInfoRec As New DataSet
    Public DataSetInfoProcRet As New DataSet
    ''' <summary>
    ''' Filled by ValidaConteudo with one line per failed rule, each ending in vbCrLf; emptied at
    ''' the start of every validation.
    ''' </summary>
    Public MensagemErro As String = ""
    Public Usuario As String = ""
    ''' <summary>
    ''' Together with ReferenciaOrigemRegistro, records where an event came from;
    ''' EventoExistenteParaEstaNotaServicoPrestado searches on both. A new instance starts with
    ''' "Manual".
    ''' </summary>
    Public OrigemRegistro As String = "Manual"
    Public ReferenciaOrigemRegistro As String = ""
    ''' <summary>
    ''' Event XML as text: filled by BuscaRegistroIDR4080 and GeraR4080XML, written to the database
    ''' by SalvaXML and SalvaR4080.
    ''' </summary>
    Public XMLEvt As String = ""

    ''' <summary>
    ''' Lists every saved event for the current Ano, Mes and CaixaEntrada prefix in the grid, with
    ''' display headers, an Enviado flag and the stored XML. DataSource is cleared first, so a
    ''' failed query leaves the grid empty instead of showing the previous competence.
    ''' </summary>
    Public Sub PreencheGridRegistrosGravados(ByRef datagridview As DataGridView)

        Try
            datagridview.DataSource = Nothing
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select r.ID, "
            SQL &= "r.indRetif as [Tipo de arquivo], "
            SQL &= "r.nrRecibo as [Número do Recibo (retificação)], "
            SQL &= "r.nrInscEstab as [CNPJ Estab.], "
            SQL &= "c.Nome as [Razão Social Estab.], "
            SQL &= "r.cnpjFont as [CNPJ da fonte pagadora], "
            SQL &= "p.RazaoSocial as [Razão Social fonte pagadora], "
            ' CONVERT style 103 renders dd/mm/yyyy, and the rightmost seven characters keep only
            ' the mm/yyyy part.
            SQL &= "RIGHT(CONVERT(VARCHAR(10), r.perApur, 103) , 7) as [Ano/Mês de referência], "
            SQL &= "r.DataHoraCriacao as [Data/Hora da criação], "
            SQL &= "r.Usuario, "
            ' Enviado is 'S' when the transmission log holds a row for this event with the same
            ' ID, Ano, Mes, CaixaEntrada prefix and current tpAmb, in one of three states. First:
            ' no protocol number, with cdStatus and cdStatusEve both '0'. Second: a protocol
            ' number, cdStatus '2' and cdStatusEve '0'. Third: a protocol number, cdStatus '1' and
            ' an empty cdStatusEve. Any other log state, or no log row, gives 'N'.
            SQL &= "Enviado = case "
            SQL &= "    when exists (select ID from REINFLogTransmissao l "
            SQL &= "            where "
            SQL &= "                l.ID = r.ID "
            SQL &= "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL &= "                and l.Ano = r.Ano "
            SQL &= "                and l.Mes = r.Mes "
            SQL &= "                and l.tpAmb = " & Funcoes.aspas(Diversos.Reinv_var_tpAmb)
            SQL &= "                and (    (isnull(l.NumeroProtocolo,'') =  '' and l.cdStatus = '0' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL &= "                    ) "
            SQL &= "                ) "
            SQL &= "    then 'S' "
            SQL &= "    else 'N' end, "
            SQL &= "r.OrigemRegistro as [Origem Reg.], "
            SQL &= "XMLEvt "
            ' The comma list of tables, with conditions in the WHERE clause, acts as an inner
            ' join. An event whose nrInscEstab has no TORROREXCaixaEntrada row, or whose cnpjFont
            ' has no Participante row, is not listed. An event whose lookup matches several rows
            ' appears once per match.
            SQL &= " from R4080REINF r with (NOLOCK), "
            SQL &= " Participante p with (NOLOCK),"
            SQL &= " TORROREXCaixaEntrada c with (NOLOCK)"
            SQL &= " where r.nrInscEstab = c.Identificacao "
            SQL &= " and r.cnpjFont = p.CNPJCPF "
            SQL &= " and r.Ano = " & Funcoes.aspas(Ano)
            SQL &= " and r.Mes = " & Funcoes.aspas(Mes)
            ' SQL Server SUBSTRING with start 0 returns one character fewer than the length, so
            ' SUBSTRING(x,0,8) yields the first seven characters, the same as Mid(CaixaEntrada, 1,
            ' 7). For a CaixaEntrada of "ABCDEFGHIJ" both sides compare "ABCDEFG". Every
            ' CaixaEntrada filter in this class relies on this pairing.
            SQL &= " and SUBSTRING(r.CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))

            cmd.CommandText = SQL

            Dim DS As New DataSet
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            ' The grid binds to the "Eventos" table, so its column headers are the aliases written
            ' in the select list.
            da.Fill(DS, "Eventos")
            datagridview.DataSource = DS.Tables("Eventos")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the header of event ID into the public fields, then its ideRend rows into
    ''' DataSetIdeRend. The query filters on ID only. If several rows share that ID in other months
    ''' or inboxes, the loop leaves the fields holding the last row read, and the child load then
    ''' uses that row's Ano and Mes.
    ''' </summary>
    Public Sub BuscaRegistroIDR4080()

        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select * FROM R4080REINF"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' When nothing matches, the fields keep their previous values and the child load still
            ' runs with them.
            Do While RS.Read
                ID = RS("ID")
                indRetif = RS("indRetif").ToString()
                nrRecibo = RS("nrRecibo").ToString()
                perApur = RS("perApur").ToString()
                tpInsc = RS("tpInsc").ToString()
                nrInsc = RS("nrInsc").ToString()
                tpInscEstab = RS("tpInscEstab").ToString()
                nrInscEstab = RS("nrInscEstab").ToString()
                cnpjFont = RS("cnpjFont").ToString()
                XMLEvt = RS("XMLEvt").ToString()
                Ano = RS("Ano").ToString()
                Mes = RS("Mes").ToString()
                OrigemRegistro = RS("OrigemRegistro").ToString().Trim
                ReferenciaOrigemRegistro = RS("ReferenciaOrigemRegistro").ToString().Trim
            Loop
            ' The reader must be closed here, before the nested loader issues its own command on
            ' the same connection.
            RS.Close()

            ' Runs while DB is still open; the nested method closes it, so this method's Finally
            ' finds it already closed.
            BuscaRegistroIDR4080IdeRend()

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the ideRend rows of the current event, ordered by Sequencial, into the "Rend" table.
    ''' The Clear comes first so reloading does not append to the rows of a previous event.
    ''' </summary>
    Public Sub BuscaRegistroIDR4080IdeRend()

        Try
            DataSetIdeRend.Clear()
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " natRend,"
            SQL &= " observ"
            SQL &= " from R4080REINFIdeRend b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " order by ID, Sequencial asc"

            cmd.CommandText = SQL
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(DataSetIdeRend, "Rend")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Loads the infoRec rows under one ideRend row, matched on its Sequencial, into the "InfoRec"
    ''' table. GeraR4080XML calls this once per ideRend row, and the Clear makes each call hold only
    ''' the current parent's rows.
    ''' </summary>
    Public Sub BuscaRegistroIDR4080InfoRec(ByVal Sequencial_ideRend As String)

        Try
            DataSetInfoRec.Clear()
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " Sequencial_ideRend,"
            SQL &= " dtFG,"
            SQL &= " vlrBruto,"
            SQL &= " vlrBaseIR,"
            SQL &= " vlrIR"
            SQL &= " from R4080REINFInfoRec b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
            SQL &= " order by ID, Sequencial asc"

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoRec, "InfoRec")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Loads the infoProcRet rows under one ideRend row and one infoRec row into the "InfoProcRet"
    ''' table. The Clear plays the same role as in the infoRec loader, once per infoRec row in
    ''' GeraR4080XML.
    ''' </summary>
    Public Sub BuscaRegistroIDR4080InfoProcRet(ByVal Sequencial_ideRend As String,
                                               ByVal Sequencial_infoRec As String)

        Try
            DataSetInfoProcRet.Clear()
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " Sequencial_ideRend,"
            SQL &= " Sequencial_infoRec,"
            SQL &= " nrProcRet,"
            SQL &= " tpProcRet,"
            SQL &= " nrProcRet,"
            SQL &= " codSusp,"
            SQL &= " vlrBaseSuspIR, "
            SQL &= " vlrNIR,  "
            SQL &= " vlrDepIR "
            SQL &= " from R4080REINFInfoProcRet b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
            SQL &= " and Sequencial_infoRec = " & Funcoes.aspas(Sequencial_infoRec)
            SQL &= " order by ID, Sequencial asc"

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoProcRet, "InfoProcRet")

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes XMLEvt into the header row matching ID, Ano and Mes, with no CaixaEntrada filter.
    ''' Returns True or throws, never False; an update that matches no row still returns True.
    ''' </summary>
    Public Function SalvaXML()

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "update R4080REINF set "
            SQL &= " XMLEvt = " & Funcoes.aspas(XMLEvt)
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' The next event ID, made as R2010Funcoes.BuscaUltimoIDR2010 makes it: the last five digits of
    ''' the highest ID in R4080REINF plus one, five digits wide; "00001" for an empty table.
    ''' </summary>
    Public Function BuscaUltimoIDR4080()

        ' Starts empty so the check after the read can tell that the table had no rows.
        Try
            BuscaUltimoIDR4080 = ""
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Worked example: if the ID that sorts last is "00042", RIGHT gives "00042", adding 1
            ' converts it to the number 43, and PadLeft turns "43" back into "00043". Only the
            ' single row that sorts last by the stored ID text is used.
            SQL = "select top 1  RIGHT(isnull(ID,''), 5) + 1 as NovoID FROM R4080REINF order by ID desc "

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                BuscaUltimoIDR4080 = CStr(RS("NovoID").ToString.PadLeft(5, "0"))
            End While
            RS.Close()
            ' No row read leaves the result as "", which is replaced by the first ID.
            If BuscaUltimoIDR4080.ToString = "" Then
                BuscaUltimoIDR4080 = "00001"
            End If

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Replaces the header row of the event by deleting on ID, Ano and Mes and then inserting the
    ''' current field values. Both statements run in one transaction, so a failed insert leaves the
    ''' old row in place. DataHoraCriacao comes from the server's GETDATE(), so every save resets
    ''' it.
    ''' </summary>
    Public Function SalvaR4080()
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            ' The transaction is attached to the shared command. With OleDb, commands on a
            ' connection with a pending transaction must carry that transaction or they fail.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4080REINF "
            SQL &= "where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "insert into R4080REINF ("
            SQL &= "CaixaEntrada, "
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "ID, "
            SQL &= "indRetif, "
            SQL &= "nrRecibo, "
            SQL &= "perApur, "
            SQL &= "tpInsc, "
            SQL &= "nrInsc, "
            SQL &= "tpInscEstab, "
            SQL &= "nrInscEstab, "
            SQL &= "cnpjFont, "
            SQL &= "Usuario,"
            SQL &= "DataHoraCriacao,"
            SQL &= "XMLEvt,"
            SQL &= "OrigemRegistro,"
            SQL &= "ReferenciaOrigemRegistro"
            SQL &= ") values ("
            SQL &= Funcoes.aspas(CaixaEntrada) & ","
            SQL &= Funcoes.aspas(Ano) & ","
            SQL &= Funcoes.aspas(Mes) & ","
            SQL &= Funcoes.aspas(ID) & ","
            SQL &= Funcoes.aspas(indRetif) & ","
            SQL &= Funcoes.aspas(nrRecibo) & ","
            SQL &= Funcoes.SQLDate(perApur, "S", "date") & ","
            SQL &= Funcoes.aspas(tpInsc) & ","
            SQL &= Funcoes.aspas(nrInsc) & ","
            SQL &= Funcoes.aspas(tpInscEstab) & ","
            SQL &= Funcoes.aspas(nrInscEstab) & ","
            SQL &= Funcoes.aspas(cnpjFont) & ","
            SQL &= Funcoes.aspas(Usuario) & ","
            SQL &= "GETDATE(),"
            SQL &= Funcoes.aspas(XMLEvt) & ","
            SQL &= Funcoes.aspas(OrigemRegistro) & ","
            SQL &= Funcoes.aspas(ReferenciaOrigemRegistro) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' After Commit the transaction's Connection is Nothing, so this Rollback runs only
            ' when an exception left the transaction pending. Clearing cmd.Transaction keeps the
            ' finished transaction off the shared command for later calls that run without one.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Rewrites all ideRend rows of the event from the grid: one delete for the whole event, then
    ''' one insert per grid row, committed together. Child infoRec and infoProcRet rows are not
    ''' touched, so they stay linked to any reinserted row with the same Sequencial. Each row read
    ''' needs non-Nothing Sequencial, natRend and observ cells. A Nothing value fails on ToString,
    ''' and the whole save is rolled back.
    ''' </summary>
    Public Function SalvaGridR4080IdeRend(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFIdeRend "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Agora vai add no banco de dados
            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4080REINFIdeRend ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "natRend,"
                SQL &= "observ"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("natRend").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("observ").Value.ToString())
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    ''' <summary>
    ''' Saves a single ideRend row. The delete before it removes every ideRend row of the event, not
    ''' only the row with this Sequencial. Example: with rows 1, 2 and 3 stored, saving Sequencial
    ''' "2" leaves only row 2.
    ''' </summary>
    Public Function SalvaItemR4080IdeRend(ByVal Sequencial As String,
                                          ByVal natRend As String,
                                          ByVal observ As String)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFIdeRend "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "insert into R4080REINFIdeRend ("
            SQL &= "CaixaEntrada,"
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "ID,"
            SQL &= "Sequencial,"
            SQL &= "natRend,"
            SQL &= "observ"
            SQL &= ") values ("
            SQL &= Funcoes.aspas(CaixaEntrada) & ","
            SQL &= Funcoes.aspas(Ano) & ","
            SQL &= Funcoes.aspas(Mes) & ","
            SQL &= Funcoes.aspas(ID) & ","
            SQL &= Funcoes.aspas(Sequencial) & ","
            SQL &= Funcoes.aspas(natRend) & ","
            SQL &= Funcoes.aspas(observ)
            SQL &= ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Rewrites the infoRec rows of one ideRend from the grid. The parent key for the delete is
    ''' taken from the first row, so the grid must have at least one row; Rows(0) throws otherwise,
    ''' before the transaction starts. Rows belonging to a different parent would be inserted
    ''' without their old rows being deleted first.
    ''' </summary>
    Public Function SalvaGridR4080InfoRec(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            Dim _Sequencial_ideRend As String = datagridview1.Rows(0).Cells("Sequencial_ideRend").Value.ToString()


            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFInfoRec "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(_Sequencial_ideRend)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Agora vai add no banco de dados
            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4080REINFInfoRec ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_ideRend,"
                SQL &= "dtFG,"
                SQL &= "vlrBruto,"
                SQL &= "vlrBaseIR,"
                SQL &= "vlrIR"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_ideRend").Value.ToString()) & ","
                ' Dates and amounts go through SQLDate and SQLDecimal, while the key and text
                ' columns go through aspas.
                SQL &= Funcoes.SQLDate(datagridview1.Rows(i).Cells("dtFG").Value.ToString(), "S", "date") & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBruto").Value.ToString()) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBaseIR").Value.ToString()) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrIR").Value.ToString())
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    ''' <summary>
    ''' Saves one infoRec row after deleting every infoRec row under the same ideRend, so afterwards
    ''' it is the only one for that parent. Sequencial_infoRec is stored in the Sequencial column.
    ''' infoProcRet rows under the deleted rows are left as they were.
    ''' </summary>
    Public Function SalvaItemR4080InfoRec(ByVal Sequencial_infoRec As String,
                                          ByVal Sequencial_ideRend As String,
                                          ByVal dtFG As String,
                                          ByVal vlrBruto As String,
                                          ByVal vlrBaseIR As String,
                                          ByVal vlrIR As String)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFInfoRec "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            SQL = "insert into R4080REINFInfoRec ("
            SQL &= "CaixaEntrada,"
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "ID,"
            SQL &= "Sequencial,"
            SQL &= "Sequencial_ideRend,"
            SQL &= "dtFG,"
            SQL &= "vlrBruto,"
            SQL &= "vlrBaseIR,"
            SQL &= "vlrIR"
            SQL &= ") values ("
            SQL &= Funcoes.aspas(CaixaEntrada) & ","
            SQL &= Funcoes.aspas(Ano) & ","
            SQL &= Funcoes.aspas(Mes) & ","
            SQL &= Funcoes.aspas(ID) & ","
            SQL &= Funcoes.aspas(Sequencial_infoRec) & ","
            SQL &= Funcoes.aspas(Sequencial_ideRend) & ","
            SQL &= Funcoes.SQLDate(dtFG, "S", "date") & ","
            SQL &= Funcoes.SQLDecimal(vlrBruto) & ","
            SQL &= Funcoes.SQLDecimal(vlrBaseIR) & ","
            SQL &= Funcoes.SQLDecimal(vlrIR)
            SQL &= ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same pattern one level deeper: both parent keys come from the grid's first row and scope the
    ''' delete. The grid therefore needs at least one row, and all its rows are expected to share
    ''' those two keys.
    ''' </summary>
    Public Function SalvaGridR4080InfoProcRet(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            Dim _Sequencial_ideRend As String = datagridview1.Rows(0).Cells("Sequencial_ideRend").Value.ToString()
            Dim _Sequencial_infoRec As String = datagridview1.Rows(0).Cells("Sequencial_infoRec").Value.ToString()


            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(_Sequencial_ideRend)
            SQL &= " and Sequencial_infoRec = " & Funcoes.aspas(_Sequencial_infoRec)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Agora vai add no banco de dados
            For i = 0 To datagridview1.Rows.Count - 1

                SQL = "insert into R4080REINFInfoProcRet ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_ideRend,"
                SQL &= "Sequencial_infoRec,"
                SQL &= "tpProcRet,"
                SQL &= "nrProcRet,"
                SQL &= "codSusp,"
                SQL &= "vlrBaseSuspIR,"
                SQL &= "vlrNIR,"
                SQL &= "vlrDepIR"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_ideRend").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_infoRec").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("tpProcRet").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("nrProcRet").Value.ToString()) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("codSusp").Value.ToString()) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBaseSuspIR").Value.ToString()) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrNIR").Value.ToString()) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrDepIR").Value.ToString())
                SQL &= ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes the event and all three levels of its child rows. Each delete filters on the
    ''' parameter ID, which shadows the ID field, plus Ano, Mes and the CaixaEntrada prefix taken
    ''' from the fields. The four deletes run without a transaction, so if a later one fails the
    ''' earlier deletions remain.
    ''' </summary>
    Public Function ExcluiRegistroR4080REINF(ByVal ID As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "delete R4080REINF "
            SQL &= " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFIdeRend "
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFInfoRec "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'Apagando os dados existentes para que não haja duplicidades
            SQL = "delete R4080REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes each selected ideRend row together with its infoRec and infoProcRet children,
    ''' matched through Sequencial_ideRend. Only SelectedRows are used, so with nothing selected the
    ''' loop does not run and True is returned. Each delete takes effect on its own, with no
    ''' transaction.
    ''' </summary>
    Public Function ExcluiR4080IdeRend(ByVal datagridview1 As DataGridView)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString()
                'Apagando os dados existentes para que não haja duplicidades
                SQL = "delete R4080REINFIdeRend "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                'Apagando os dados existentes para que não haja duplicidades
                SQL = "delete R4080REINFInfoRec "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                'Apagando os dados existentes para que não haja duplicidades
                SQL = "delete R4080REINFInfoProcRet "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next
            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    ''' <summary>
    ''' For each selected infoRec row, deletes it and the infoProcRet rows under it. The row's own
    ''' Sequencial is the value matched against Sequencial_infoRec in the child table.
    ''' </summary>
    Public Function ExcluiR4080InfoRec(ByVal datagridview1 As DataGridView)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1

                Dim Sequencial_ideRend As String = datagridview1.SelectedRows(i).Cells("Sequencial_ideRend").Value.ToString()
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString()

                SQL = "delete R4080REINFInfoRec "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                SQL = "delete R4080REINFInfoProcRet "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
                SQL &= " and Sequencial_infoRec = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes each selected infoProcRet row by its full key of Sequencial_ideRend,
    ''' Sequencial_infoRec and Sequencial within the event.
    ''' </summary>
    Public Function ExcluiR4080InfoProcRet(ByVal datagridview1 As DataGridView)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1

                Dim Sequencial_ideRend As String = datagridview1.SelectedRows(i).Cells("Sequencial_ideRend").Value.ToString()
                Dim Sequencial_infoRec As String = datagridview1.SelectedRows(i).Cells("Sequencial_infoRec").Value.ToString()
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString()

                SQL = "delete R4080REINFInfoProcRet "

                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideRend = " & Funcoes.aspas(Sequencial_ideRend)
                SQL &= " and Sequencial_infoRec = " & Funcoes.aspas(Sequencial_infoRec)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            Return True

        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes the event file from the fields and the three DataSets, then passes that file on and
    ''' reads it back into XMLEvt. The elements nest as Reinf &gt; evtRetRec &gt; ideEvento,
    ''' ideContri and ideEstab, then ideEstab &gt; ideFont &gt; ideRend &gt; infoRec &gt;
    ''' infoProcRet. DataSetIdeRend must already be loaded; the two lower levels are reloaded from
    ''' the database inside the loops. Returns True or throws.
    ''' </summary>
    Public Function GeraR4080XML(ByVal MySettingsPathNFeXML As String,
                                 ByVal GCD As String,
                                 ByVal Centralizador As String)

        ' Both variables hold the same path, so the file written here is the one passed on and
        ' later read into XMLEvt. The file name is fixed, so each call overwrites the previous
        ' file.
        Dim NomeArquivoXML As String = MySettingsPathNFeXML & "\Reinf_eve_R4080.xml"
        Dim XMLEvento_sem_assinatura As String = MySettingsPathNFeXML & "\Reinf_eve_R4080.xml"

        GeraR4080XML = True
        Dim writer As XmlTextWriter = Nothing

        Try

            ' With Nothing as the encoding, XmlTextWriter writes UTF-8 and omits the encoding
            ' attribute from the XML declaration.
            writer = New XmlTextWriter(NomeArquivoXML, Nothing)
            writer.WriteStartDocument()
            writer.WriteStartElement("Reinf")


            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt4080RetencaoRecebimento/v2_01_02")

            'Raiz do XML e informações gerais de controle 
            writer.WriteStartElement("evtRetRec")
            ' The attribute value is "ID" followed by the event ID; for ID "00043" it is
            ' "ID00043".
            writer.WriteAttributeString("id", "ID" & ID)

            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("indRetif", indRetif)
            ' nrRecibo is written only for a rectification ("2") that has a non-blank receipt; an
            ' original never carries it, even when a value is stored.
            If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
                writer.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' CDate parses the stored text back into a date, and only its year and month are
            ' written.
            writer.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            writer.WriteElementString("tpAmb", Diversos.Reinv_var_tpAmb)
            'Processo de emissão do evento, tabela 4.2, preencher com o Código 
            '1 – 1- Emissão através de aplicativo do contribuinte (versão do aplicativo do contribuinte)
            writer.WriteElementString("procEmi", "1")
            'Versão do processo de emissão do evento
            writer.WriteElementString("verProc", Diversos.Reinv_var_verProc)
            writer.WriteEndElement()

            'Identificação do contribuinte
            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written, so a 14-character number
            ' loses its last six, while nrInscEstab is written whole.
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement()

            'Identificação do estabelecimento
            writer.WriteStartElement("ideEstab")
            writer.WriteElementString("tpInscEstab", tpInscEstab)
            writer.WriteElementString("nrInscEstab", nrInscEstab)

            ' ideFont stays open around all the ideRend elements and is closed after the loop.
            writer.WriteStartElement("ideFont")
            writer.WriteElementString("cnpjFont", cnpjFont)

            ' Tables(0) is the "Rend" table filled by BuscaRegistroIDR4080IdeRend; if that loader
            ' never ran, this line throws.
            For Each Linha As DataRow In DataSetIdeRend.Tables(0).Rows

                Dim Sequencial_ideRend = Linha("Sequencial").ToString()

                writer.WriteStartElement("ideRend")
                writer.WriteElementString("natRend", Linha("natRend").ToString())
                If Linha("observ").ToString().Trim().Length > 0 Then
                    writer.WriteElementString("observ", Linha("observ").ToString())
                End If

                ' Reloads DataSetInfoRec for this parent, so the inner loop sees only this
                ' ideRend's rows. The call opens and closes the shared connection each time.
                BuscaRegistroIDR4080InfoRec(Sequencial_ideRend)

                For Each Linha1 As DataRow In DataSetInfoRec.Tables(0).Rows

                    Dim Sequencial_infoRec = Linha1("Sequencial").ToString()

                    writer.WriteStartElement("infoRec")
                    writer.WriteElementString("dtFG", Format(Linha1("dtFG"), "yyyy-MM-dd"))
                    ' Amounts are formatted with "#0.00", which gives at least one integer digit
                    ' and two decimals. For example, 1234.5 becomes 1234.50 and zero becomes 0.00,
                    ' with the decimal separator taken from the current culture.
                    writer.WriteElementString("vlrBruto", Format(Funcoes.MyVal(CStr(Linha1("vlrBruto"))), "#0.00"))
                    writer.WriteElementString("vlrBaseIR", Format(Funcoes.MyVal(CStr(Linha1("vlrBaseIR"))), "#0.00"))
                    writer.WriteElementString("vlrIR", Format(Funcoes.MyVal(CStr(Linha1("vlrIR"))), "#0.00"))

                    ' Reloads DataSetInfoProcRet for this ideRend and infoRec pair before the
                    ' innermost loop.
                    BuscaRegistroIDR4080InfoProcRet(Sequencial_ideRend, Sequencial_infoRec)

                    For Each Linha2 As DataRow In DataSetInfoProcRet.Tables(0).Rows

                        writer.WriteStartElement("infoProcRet")
                        writer.WriteElementString("tpProcRet", CStr(Linha2("tpProcRet")))
                        writer.WriteElementString("nrProcRet", CStr(Linha2("nrProcRet")))
                        ' codSusp, like observ above, is written only when non-blank after
                        ' trimming; tpProcRet and nrProcRet are always written.
                        If Linha2("codSusp").ToString().Trim().Length > 0 Then
                            writer.WriteElementString("codSusp", CStr(Linha2("codSusp")))
                        End If
                        writer.WriteElementString("vlrBaseSuspIR", Format(Funcoes.MyVal(CStr(Linha2("vlrBaseSuspIR"))), "#0.00"))
                        writer.WriteElementString("vlrNIR", Format(Funcoes.MyVal(CStr(Linha2("vlrNIR"))), "#0.00"))
                        writer.WriteElementString("vlrDepIR", Format(Funcoes.MyVal(CStr(Linha2("vlrDepIR"))), "#0.00"))

                        ' Closes infoProcRet.
                        writer.WriteEndElement()
                    Next

                    ' Closes infoRec, after all of its infoProcRet children.
                    writer.WriteEndElement()

                Next

                ' Closes ideRend, after all of its infoRec children.
                writer.WriteEndElement()

            Next


            ' These four closes end ideFont, ideEstab, evtRetRec and Reinf, in that order, and
            ' their number must match the still-open starts above.
            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteEndElement()

            ' The writer is closed before the file is handed on and read back, so its content is
            ' flushed and the file is released.
            writer.Close()


            ' Built from GCD, Centralizador, CaixaEntrada and both connection strings. The file
            ' just written is passed as both its first and second argument, together with the
            ' event ID.
            Dim c As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)

            c.GerarXMLEnvioLoteAssincronoAssinado(NomeArquivoXML,          'ARQUIVO DESTINO
                                                  XMLEvento_sem_assinatura,
                                                  ID)                      'ARQUIVO ORIGEM (sem assinatura)

            ' XMLEvt takes the file's content as it stands after that call, ready for SalvaXML or
            ' SalvaR4080 to store.
            XMLEvt = System.IO.File.ReadAllText(XMLEvento_sem_assinatura)

        Catch ex As Exception
            ' On failure the writer is closed if still open, which releases the file. There is no
            ' separate OleDbException catch here, so a database error from a nested loader arrives
            ' prefixed twice, as "Mensagem: Mensagem do Banco de Dados: ...".
            If writer IsNot Nothing AndAlso writer.WriteState <> WriteState.Closed Then writer.Close()
            Throw New Exception("Mensagem: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Checks the event and returns False with MensagemErro filled when any rule fails. Every rule
    ''' is checked, so the message lists all problems at once. The header checks use the fields,
    ''' while the two child checks query the database, so they see saved rows and not unsaved grid
    ''' edits. CDate on a perApur it cannot parse throws before the Try, so that error is not
    ''' wrapped.
    ''' </summary>
    Public Function ValidaConteudo()

        ValidaConteudo = True
        MensagemErro = ""

        If indRetif.Trim().Length = 0 Then
            MensagemErro &= "Informe [1] para arquivo original ou [2] para arquivo de retificação" & vbCrLf
        End If

        If indRetif.Trim() = "2" And nrRecibo.Trim().Length = 0 Then
            MensagemErro &= "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbCrLf
        End If

        If cnpjFont.Trim().Length = 0 Then
            MensagemErro &= "Informar o CNPJ da fonte pagadora do rendimento." & vbCrLf
        End If
        ' perApur must fall in both the year and the month being edited; because Or is used, a
        ' mismatch in either one alone adds the message.
        If CDate(perApur).Year <> Funcoes.MyVal(Ano) Or CDate(perApur).Month <> Funcoes.MyVal(Mes) Then
            MensagemErro &= "Período da Apuração informado não é  mesmo da Competência selecionada." & vbCrLf
        End If

        '-----------------------------------------------------------------------------------------------
        'Ao menos uma Identificação de Rendimento informada

        Try
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB
            SQL = "select "
            SQL &= " natRend "
            SQL &= " from R4080REINFIdeRend b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " order by ID desc "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Only whether a row exists matters: Read returning False means the event has no
            ' ideRend at all.
            If Not RS.Read() Then
                MensagemErro &= "Nenhuma Identificação de rendimento informada." & vbCrLf
            End If
            RS.Close()
            '-----------------------------------------------------------------------------------------------

            '----------------------------------------------------------------------------------------------
            ' Obrigatório o preenchimento ao menos de uma ocorrência de Informações do Recebimento 
            ' para cada Identificação das Rendimentos informada.
            SQL = "select "
            SQL &= " natRend "
            SQL &= " from R4080REINFIdeRend b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            ' Returns each ideRend with no infoRec under it, and each adds one message naming its
            ' natRend. The inner match is on ID and Sequencial only. Example: with ideRend rows 1
            ' and 2 where only row 1 has infoRec, one message names row 2's natRend.
            SQL &= " and not exists ("
            SQL &= "    select 1 from R4080REINFInfoRec a where a.ID = b.ID and a.Sequencial_ideRend = b.Sequencial"
            SQL &= " ) "
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read()
                MensagemErro &= "Código da Natureza do rendimento " & RS("natRend").ToString().Trim() & " sem Informações relativas ao recebimento." & vbCrLf
            Loop
            RS.Close()
            '-----------------------------------------------------------------------------------------------


        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' Any message at all, from either the field checks or the database checks, turns the
        ' result False.
        If MensagemErro.Length > 0 Then
            ValidaConteudo = False
        End If

    End Function

    ''' <summary>
    ''' Returns the ID of an event already created for this OrigemRegistro and
    ''' ReferenciaOrigemRegistro in the current Ano, Mes and CaixaEntrada prefix, or "" when there
    ''' is none. Only the first row read is used, and callers set both origin fields before calling.
    ''' </summary>
    Public Function EventoExistenteParaEstaNotaServicoPrestado() As String

        EventoExistenteParaEstaNotaServicoPrestado = ""

        Try

            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select "
            SQL &= " ID "
            SQL &= " from R4080REINF with (NOLOCK)"
            SQL &= " where "
            SQL &= "     Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and OrigemRegistro = " & Funcoes.aspas(OrigemRegistro)
            SQL &= " and ReferenciaOrigemRegistro = " & Funcoes.aspas(ReferenciaOrigemRegistro)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            If RS.Read Then
                EventoExistenteParaEstaNotaServicoPrestado = RS("ID").ToString().Trim()
            End If
            RS.Close()

        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the fixed list of natRend codes and binds it to the grid combo column, or to the
    ''' plain ComboBox when the column is Nothing. When both are Nothing nothing is bound, but True
    ''' is still returned. Each entry pairs a description text with its five-digit code.
    ''' </summary>
    Public Function CriaComboNatRend(ByRef combogrid As DataGridViewComboBoxColumn,
                                     ByRef combobox As System.Windows.Forms.ComboBox,
                                     Optional ByVal PrimeiroBranco As Boolean = False) As Boolean

        CriaComboNatRend = False

        Dim Combo As New MideFen.ComboItem

        ' With PrimeiroBranco set, an entry with empty text and empty value is added before the
        ' codes.
        If PrimeiroBranco Then
            Combo.Add("", "")
        End If
        Combo.Add("20001 - Rendimento de Serviços de propaganda e publicidade", "20001")
        Combo.Add("20002 - Importâncias a título de comissões e corretagens relativas a colocação ou negociação de títulos de renda fixa", "20002")
        Combo.Add("20003 - Importâncias a título de comissões e corretagens relativas a operações realizadas em Bolsas de Valores e em Bolsas de Mercadorias", "20003")
        Combo.Add("20004 - Importâncias a título de comissões e corretagens relativas a distribuição de emissão de valores mobiliários, quando a pessoa jurídica atuar como agente da companhia emissora", "20004")
        Combo.Add("20005 - Importâncias a título de comissões e corretagens relativas a operações de câmbio", "20005")
        Combo.Add("20006 - Importâncias a título de comissões e corretagens relativas a vendas de passagens, excursões ou viagens", "20006")
        Combo.Add("20007 - Importâncias a título de comissões e corretagens relativas a administração de cartões de crédito", "20007")
        Combo.Add("20008 - Importâncias a título de comissões e corretagens relativas a prestação de serviços de distribuição de refeições pelo sistema de refeições-convênio", "20008")
        Combo.Add("20009 - Importâncias a título de comissões e corretagens relativas a prestação de serviço de administração de convênios", "20009")
        Combo.Add("20010 - Demais Importâncias a título de comissões, corretagens, ou qualquer outra importância paga/creditada pela representação comercial ou pela mediação na realização de negócios civis e comerciais", "20010")

        ' The grid column takes precedence, so when both controls are passed only the column is
        ' bound.
        If Not combogrid Is Nothing Then
            Combo.BindComboBoxCell(combogrid)
        ElseIf Not combobox Is Nothing Then
            Combo.Bind(combobox)
        End If

        CriaComboNatRend = True

    End Function

End Class
