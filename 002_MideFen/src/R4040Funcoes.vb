' Saves, loads, deletes, checks and serializes one R4040 record. The record is spread over four
' tables: a parent row in R4040REINF and three nested child levels, R4040REINFIdeNat,
' R4040REINFInfoPgto and R4040REINFInfoProcRet, linked through Sequencial, Sequencial_ideNat and
' Sequencial_infoPgto. Callers set the public key fields (ID, Ano, Mes, CaixaEntrada) and the
' connection strings first, since the SQL text is built from them; the load methods write their
' results back into the same public fields and DataSets. The database methods share one
' OleDbConnection and one OleDbCommand, opening the connection when closed and closing it in
' Finally, so calls on one instance must not overlap. GeraR4040XML reloads the child levels from
' the database, nests them into the Reinf XML, passes the file path to
' TORROREXReinfPrincipalFuncoes and keeps the resulting text in XMLEvt, while ValidaConteudo
' reports content problems through MensagemErro instead of throwing.
Imports System.IO
Imports RalvaNia
Imports System.Xml
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class R4040Funcoes

    ''' <summary>
    ''' Helper instance whose aspas, SQLDate, SQLDecimal and MyVal members are used to build SQL
    ''' text and to format XML values.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

#Region "Parametros"
    ''' <summary>
    ''' Connection string for the database holding the R4040 tables, REINFLogTransmissao and
    ''' TORROREXCaixaEntrada; it is assigned to DB before DB is opened.
    ''' </summary>
    Public ConnectionStringCENTRALIZADOR As String = ""
    ''' <summary>
    ''' Only forwarded to TORROREXReinfPrincipalFuncoes in GeraR4040XML; no query in this class runs
    ''' against it.
    ''' </summary>
    Public ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Stored whole on insert, but filters compare only its first seven characters,
    ''' Mid(CaixaEntrada, 1, 7), against SUBSTRING(CaixaEntrada,0,8). In SQL Server a start of 0
    ''' shortens the returned length by one, so that also yields seven characters: for "ABCDEFGHIJ"
    ''' both sides give "ABCDEFG".
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' One connection and one command (next field) serve every database method, so the methods are
    ''' not meant to run concurrently on one instance.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    ''' <summary>
    ''' Public adapter reused by the InfoPgto and InfoProcRet loaders, which only replace its
    ''' SelectCommand; the other loaders create a local adapter.
    ''' </summary>
    Public dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Public reader that keeps pointing at the last reader opened; BuscaRegistroIDR4040 and
    ''' ValidaConteudo close it before cmd runs another statement.
    ''' </summary>
    Public RS As OleDbDataReader
    ''' <summary>
    ''' Holds the text of the statement being built, overwritten by each step of each method.
    ''' </summary>
    Public SQL As String

#End Region

#Region "Propriedades"
    Public MySettingsNomeCentralizador As String = ""
    Public MySettingsCentralizador As String = ""
    ''' <summary>
    ''' ID, Ano and Mes are the filter values of the R4040 statements; most of them also add the
    ''' first seven characters of CaixaEntrada. BuscaRegistroIDR4040 overwrites all three from the
    ''' row it reads.
    ''' </summary>
    Public ID As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public indRetif As String = ""
    Public nrRecibo As String = ""
    ''' <summary>
    ''' Kept as text and converted with CDate for validation and XML, and through Funcoes.SQLDate
    ''' when saved, so it must hold a value CDate accepts.
    ''' </summary>
    Public perApur As String = ""
    Public tpInsc As String = ""
    Public nrInsc As String = ""
    Public tpInscEstab As String = ""
    Public nrInscEstab As String = ""
    Public ideEvtAdic As String = ""
    ''' <summary>
    ''' The loaders Clear these DataSets and then Fill a named table, so each holds the single table
    ''' that GeraR4040XML reads as Tables(0).
    ''' </summary>
    Public DataSetIdeNat As New DataSet
    Public DataSetInfoPgto As New DataSet
    Public DataSetInfoProcRet As New DataSet
    ''' <summary>
    ''' Rebuilt by ValidaConteudo as newline-separated messages; an empty string means no problem
    ''' was found.
    ''' </summary>
    Public MensagemErro As String = ""
    Public Usuario As String = ""
    ''' <summary>
    ''' Saved to and loaded from R4040REINF.XMLEvt, and replaced by the generated file text at the
    ''' end of GeraR4040XML.
    ''' </summary>
    Public XMLEvt As String = ""
#End Region

#Region "Ambientação"
    ''' <summary>
    ''' Binds to the grid the R4040REINF rows for the current Ano, Mes and CaixaEntrada prefix,
    ''' whatever their ID, with columns renamed for display. The inner join on nrInscEstab =
    ''' Identificacao supplies the establishment name, so a row with no matching
    ''' TORROREXCaixaEntrada entry does not appear.
    ''' </summary>
    Public Sub PreencheGridRegistrosGravados(ByRef datagridview As System.Windows.Forms.DataGridView)
        Try
            ' Clearing first leaves the grid empty, rather than showing the previous result, when
            ' the query below throws.
            datagridview.DataSource = Nothing

            ' ConnectionString can only be changed while the connection is Closed, so DB must be
            ' closed when this method is entered.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select r.ID, "
            SQL &= "r.indRetif as [Tipo de arquivo], "
            SQL &= "r.nrRecibo as [Número do Recibo (retificação)], "
            SQL &= "r.nrInscEstab as [CNPJ Estab.], "
            SQL &= "c.Nome as [Razão Social Estab.], "
            ' Style 103 renders the date as dd/mm/yyyy, and RIGHT(...,7) keeps the mm/yyyy part,
            ' the month and year of the period.
            SQL &= "RIGHT(CONVERT(VARCHAR(10), r.perApur, 103) , 7) as [Ano/Mês de referência], "
            SQL &= "r.DataHoraCriacao as [Data/Hora da criação], "
            SQL &= "r.Usuario, "
            ' Enviado is 'S' when REINFLogTransmissao has an entry with the same ID, CaixaEntrada
            ' prefix, Ano, Mes and the current Reinv_var_tpAmb whose status fits one of the three
            ' combinations below; otherwise it is 'N'.
            SQL &= "Enviado = case "
            SQL &= "    when exists (select ID from REINFLogTransmissao l "
            SQL &= "            where "
            SQL &= "                l.ID = r.ID "
            SQL &= "                and SUBSTRING(l.CaixaEntrada,0,8) = SUBSTRING(r.CaixaEntrada,0,8) "
            SQL &= "                and l.Ano = r.Ano "
            SQL &= "                and l.Mes = r.Mes "
            SQL &= "                and l.tpAmb = " & Funcoes.aspas(Reinv_var_tpAmb)
            ' The accepted combinations are: no protocol with cdStatus '0' and cdStatusEve '0'; a
            ' protocol with cdStatus '2' and cdStatusEve '0'; a protocol with cdStatus '1' and
            ' cdStatusEve empty or null. isnull turns a null protocol into '', so the empty and
            ' non-empty tests also cover nulls.
            SQL &= "                and (    (isnull(l.NumeroProtocolo,'') =  '' and l.cdStatus = '0' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '2' and l.cdStatusEve = '0') "
            SQL &= "                      or (isnull(l.NumeroProtocolo,'') <> '' and l.cdStatus = '1' and isnull(l.cdStatusEve,'') = '') "
            SQL &= "                    ) "
            SQL &= "                ) "
            SQL &= "    then 'S' "
            SQL &= "    else 'N' end, "
            SQL &= "XMLEvt "
            SQL &= " from R4040REINF r with (NOLOCK), "
            SQL &= " TORROREXCaixaEntrada c with (NOLOCK)"
            SQL &= " where r.nrInscEstab = c.Identificacao "
            SQL &= " and r.Ano = " & Funcoes.aspas(Ano)
            SQL &= " and r.Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(r.CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))

            cmd.CommandText = SQL

            Dim dsDados As New DataSet
            Dim daAdapter As New OleDbDataAdapter

            daAdapter.SelectCommand = cmd

            ' The DataSet and adapter are local, so each call binds a fresh table instead of
            ' appending to an earlier result.
            daAdapter.Fill(dsDados, "Eventos")

            datagridview.DataSource = dsDados.Tables("Eventos")

        Catch ex As OleDbException
            ' Database errors are rethrown as plain Exceptions carrying only the prefixed message,
            ' so callers lose the original exception type; every method in the class follows this
            ' pattern.
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the parent row for the current ID into the public fields, then loads its ideNat rows
    ''' into DataSetIdeNat. CaixaEntrada is neither filtered on nor read back here, so it must
    ''' already hold the right value for the child load.
    ''' </summary>
    Public Sub BuscaRegistroIDR4040()
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select * FROM R4040REINF"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " order by ID desc "

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            ' Each row read overwrites the fields, so when several rows share the ID the last one
            ' read wins. If none match, the fields keep their previous values and the child load
            ' still runs with them.
            While RS.Read
                ID = RS.Item("ID")
                indRetif = RS.Item("indRetif").ToString
                nrRecibo = RS.Item("nrRecibo").ToString
                perApur = RS.Item("perApur").ToString
                tpInsc = RS.Item("tpInsc").ToString
                nrInsc = RS.Item("nrInsc").ToString
                tpInscEstab = RS.Item("tpInscEstab").ToString
                nrInscEstab = RS.Item("nrInscEstab").ToString
                ideEvtAdic = RS.Item("ideEvtAdic").ToString
                XMLEvt = RS.Item("XMLEvt").ToString
                ' Ano and Mes come from the stored row, so the child query below uses the stored
                ' competence rather than the values the caller had set.
                Ano = RS.Item("Ano").ToString
                Mes = RS.Item("Mes").ToString
            End While

            ' The reader is closed before the child load so that cmd can run its next statement on
            ' the same connection.
            RS.Close()

            ' The connection is still open at this point, so the child load skips opening it and
            ' its own Finally closes it; this method's Finally then finds it already closed.
            BuscaRegistroIDR4040IdeNat()

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes DataSetIdeNat with the Sequencial and natRend rows of the current record, ordered
    ''' by Sequencial. Sequencial is the value that InfoPgto rows reference through
    ''' Sequencial_ideNat.
    ''' </summary>
    Public Sub BuscaRegistroIDR4040IdeNat()
        Try
            ' DataSet.Clear empties the rows of its tables, so the Fill below does not append to
            ' an earlier record's rows.
            DataSetIdeNat.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " natRend"
            SQL &= " from R4040REINFIdeNat b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " order by ID, Sequencial asc "

            cmd.CommandText = SQL

            Dim daAdapter As New OleDbDataAdapter
            daAdapter.SelectCommand = cmd
            daAdapter.Fill(DataSetIdeNat, "IdeNat")


        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes DataSetInfoPgto with the payment rows under one ideNat, chosen by the Sequencial
    ''' passed in as Sequencial_ideNat; GeraR4040XML calls it once per ideNat row.
    ''' </summary>
    Public Sub BuscaRegistroIDR4040InfoPgto(Sequencial_ideNat As String)
        Try
            DataSetInfoPgto.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " Sequencial_ideNat,"
            SQL &= " dtFG,"
            SQL &= " vlrLiq,"
            SQL &= " vlrBaseIR,"
            SQL &= " vlrIR,"
            SQL &= " descr"
            SQL &= " from R4040REINFInfoPgto b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
            SQL &= " order by ID, Sequencial asc "

            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSetInfoPgto, "InfoPgto")

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes DataSetInfoProcRet with the rows under one payment, filtered by both
    ''' Sequencial_ideNat and Sequencial_infoPgto, the same pair the save and delete methods use.
    ''' </summary>
    Public Sub BuscaRegistroIDR4040InfoProcRet(Sequencial_ideNat As String, Sequencial_infoPgto As String)
        Try
            DataSetInfoProcRet.Clear()

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "select "
            SQL &= " Sequencial,"
            SQL &= " Sequencial_ideNat,"
            SQL &= " Sequencial_infoPgto,"
            SQL &= " nrProcRet,"
            SQL &= " tpProcRet,"
            SQL &= " nrProcRet,"
            SQL &= " codSusp,"
            SQL &= " vlrBaseSuspIR, "
            SQL &= " vlrNIR,  "
            SQL &= " vlrDepIR "
            SQL &= " from R4040REINFInfoProcRet b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            SQL &= " order by ID, Sequencial asc "

            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd

            dtAdapter.Fill(DataSetInfoProcRet, "InfoProcRet")

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True on success, and any error is thrown, so False is never returned.
    ''' </summary>
    Public Function SalvaR4040()
        ' Replaces the parent row inside one transaction, so the delete and the insert either both
        ' take effect or neither does. DataHoraCriacao comes from the server clock through
        ' GETDATE(), so each save resets it.
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            ' The delete matches ID, Ano and Mes without the CaixaEntrada prefix, so a stored
            ' parent with those values is replaced whichever CaixaEntrada it was saved under;
            ' child rows are left untouched.
            SQL = "delete R4040REINF "
            SQL &= "where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "insert into R4040REINF ("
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
            SQL &= "ideEvtAdic, "
            SQL &= "Usuario,"
            SQL &= "DataHoraCriacao,"
            SQL &= "XMLEvt"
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
            SQL &= Funcoes.aspas(ideEvtAdic) & ","
            SQL &= Funcoes.aspas(Usuario) & ","
            SQL &= "GETDATE(),"
            SQL &= Funcoes.aspas(XMLEvt) & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            ' After Commit the transaction's Connection is Nothing, so this rolls back only when
            ' an exception skipped the commit. cmd.Transaction is then cleared so later statements
            ' on cmd do not carry a finished transaction.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Replaces all ideNat rows of the record with the grid rows in one transaction, returning True
    ''' or throwing. An empty grid leaves the record with no ideNat rows. InfoPgto and InfoProcRet
    ''' rows are not touched here, so they stay linked through the Sequencial values that are
    ''' inserted again.
    ''' </summary>
    Public Function SalvaR4040IdeNat(datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            ' The delete covers every ideNat row for ID, CaixaEntrada prefix, Ano and Mes, so a
            ' row removed from the grid disappears from the table.
            SQL = "delete R4040REINFIdeNat "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Every grid row is inserted, including any row whose cells are empty. A cell whose
            ' Value is Nothing makes ToString throw, and the Finally then rolls back the delete as
            ' well.
            For i = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4040REINFIdeNat ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "natRend"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("natRend").Value.ToString)
                SQL &= ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Replaces the payment rows of one ideNat in a single transaction, taking that ideNat's key
    ''' from the first grid row.
    ''' </summary>
    Public Function SalvaR4040InfoPgto(datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Read before the transaction starts, so an empty grid throws here with nothing to
            ' roll back. The delete is scoped to this one Sequencial_ideNat, so the grid rows are
            ' expected to share it.
            Dim Sequencial_ideNat As String = datagridview1.Rows(0).Cells("Sequencial_ideNat").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4040REINFInfoPgto "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For i = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4040REINFInfoPgto ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_ideNat,"
                SQL &= "dtFG,"
                SQL &= "vlrLiq,"
                SQL &= "vlrBaseIR,"
                SQL &= "vlrIR,"
                SQL &= "descr"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_ideNat").Value.ToString) & ","
                ' dtFG and the three amounts go through Funcoes.SQLDate and Funcoes.SQLDecimal
                ' rather than aspas, as perApur does in SalvaR4040.
                SQL &= Funcoes.SQLDate(datagridview1.Rows(i).Cells("dtFG").Value.ToString, "S", "date") & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrLiq").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBaseIR").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrIR").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("descr").Value.ToString)
                SQL &= ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern one level down: the delete is scoped by the Sequencial_ideNat and
    ''' Sequencial_infoPgto of the first grid row, and the grid rows are then inserted in the same
    ''' transaction.
    ''' </summary>
    Public Function SalvaR4040InfoProcRet(datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' Both keys come from row 0 before the transaction begins, so an empty grid fails here
            ' before anything is deleted.
            Dim Sequencial_ideNat As String = datagridview1.Rows(0).Cells("Sequencial_ideNat").Value.ToString
            Dim Sequencial_infoPgto As String = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4040REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            For i = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4040REINFInfoProcRet ("
                SQL &= "CaixaEntrada,"
                SQL &= "Ano,"
                SQL &= "Mes,"
                SQL &= "ID,"
                SQL &= "Sequencial,"
                SQL &= "Sequencial_ideNat,"
                SQL &= "Sequencial_infoPgto,"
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
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_ideNat").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("tpProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("nrProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(i).Cells("codSusp").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrBaseSuspIR").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrNIR").Value.ToString) & ","
                SQL &= Funcoes.SQLDecimal(datagridview1.Rows(i).Cells("vlrDepIR").Value.ToString)
                SQL &= ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes the record at every level for the given ID and the current Ano, Mes and CaixaEntrada
    ''' prefix. The parameter shadows the ID field, which keeps its value. No transaction is used,
    ''' so each delete takes effect as it runs, and a failure partway leaves the earlier deletes in
    ''' place.
    ''' </summary>
    Public Function ExcluiRegistroR4040REINF(ID As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4040REINF "
            SQL &= " where  SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete R4040REINFIdeNat "
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete R4040REINFInfoPgto "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete R4040REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' True once all four deletes have run; any failure throws instead, so False is never
            ' returned.
            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' For each selected grid row, deletes the ideNat row and the InfoPgto and InfoProcRet rows
    ''' under it, without a transaction. Only SelectedRows is read, so nothing is deleted when no
    ''' row is selected.
    ''' </summary>
    Public Function ExcluiR4040IdeNat(datagridview1 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString

                SQL = "delete R4040REINFIdeNat "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' The child deletes match Sequencial_ideNat alone, so they remove every InfoPgto
                ' and every InfoProcRet row beneath the deleted ideNat.
                SQL = "delete R4040REINFInfoPgto "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                SQL = "delete R4040REINFInfoProcRet "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' For each selected payment row, deletes that row and its InfoProcRet rows. The children are
    ''' matched by the row's Sequencial_ideNat together with its Sequencial used as
    ''' Sequencial_infoPgto.
    ''' </summary>
    Public Function ExcluiR4040InfoPgto(datagridview1 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1
                Dim Sequencial_ideNat As String = datagridview1.SelectedRows(i).Cells("Sequencial_ideNat").Value.ToString
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString

                SQL = "delete R4040REINFInfoPgto "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                SQL = "delete R4040REINFInfoProcRet "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
                SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Deletes each selected InfoProcRet row by its full key of three sequence numbers plus the
    ''' record filters; rows at the levels above are not affected.
    ''' </summary>
    Public Function ExcluiR4040InfoProcRet(datagridview1 As DataGridView)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            For i = 0 To datagridview1.SelectedRows.Count - 1
                Dim Sequencial_ideNat As String = datagridview1.SelectedRows(i).Cells("Sequencial_ideNat").Value.ToString
                Dim Sequencial_infoPgto As String = datagridview1.SelectedRows(i).Cells("Sequencial_infoPgto").Value.ToString
                Dim Sequencial As String = datagridview1.SelectedRows(i).Cells("Sequencial").Value.ToString

                SQL = "delete R4040REINFInfoProcRet "
                SQL &= " where ID = " & Funcoes.aspas(ID)
                SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
                SQL &= " and Ano = " & Funcoes.aspas(Ano)
                SQL &= " and Mes = " & Funcoes.aspas(Mes)
                SQL &= " and Sequencial_ideNat = " & Funcoes.aspas(Sequencial_ideNat)
                SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
                SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            Return True

        Catch ex As OleDbException
            Throw New System.Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As System.Exception
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
#End Region


#Region "Geração do XML do Evento"
    ''' <summary>
    ''' Writes the evtBenefNId XML for the current record from the parent fields and the child rows
    ''' reloaded from the database, so child edits must be saved before calling it. It returns True
    ''' or throws the error wrapped. The file is written under MySettingsPathNFeXML, processed by
    ''' TORROREXReinfPrincipalFuncoes, and its resulting text is kept in XMLEvt.
    ''' </summary>
    Public Function GeraR4040XML(MySettingsPathNFeXML As String, GCD As String, Centralizador As String)

        'Gera XML Evento evtBenefNId
        Dim NomeArquivoXML As String = MySettingsPathNFeXML & "\Reinf_eve_R4040.xml"
        ' Same path as NomeArquivoXML, so the call below receives one file as both input and
        ' output, and XMLEvt is read from that path.
        Dim NomeArquivoXMLAssinado As String = MySettingsPathNFeXML & "\Reinf_eve_R4040.xml"

        GeraR4040XML = True

        Dim writer As XmlTextWriter = Nothing

        Try
            ' A Nothing encoding makes XmlTextWriter write UTF-8 and omit the encoding attribute
            ' from the declaration; an existing file at the path is overwritten.
            writer = New XmlTextWriter(NomeArquivoXML, Nothing)

            writer.WriteStartDocument()

            'Reinf ------------------------------------------------------------------------------------------------
            writer.WriteStartElement("Reinf")
            writer.WriteAttributeString("xmlns", "http://www.reinf.esocial.gov.br/schemas/evt4040PagtoBenefNaoIdentificado/v2_01_02")

            ' Evento R4040  -----------------------------------------------------------------------------------------------------
            writer.WriteStartElement("evtBenefNId")
            ' The id attribute is "ID" followed by the ID field, so an ID of "123" gives "ID123".
            writer.WriteAttributeString("id", "ID" & ID)

            'ideEvento 
            writer.WriteStartElement("ideEvento")
            writer.WriteElementString("indRetif", indRetif)
            ' nrRecibo is written only for a rectification (indRetif "2") with a non-blank
            ' receipt. VB And evaluates both sides, so nrRecibo must not be Nothing even for an
            ' original.
            If indRetif = "2" And nrRecibo.Trim.Length <> 0 Then
                writer.WriteElementString("nrRecibo", nrRecibo)
            End If
            ' CDate parses the stored text, and only the year and month are kept, in yyyy-MM form.
            writer.WriteElementString("perApur", Format(CDate(perApur), "yyyy-MM"))
            ' tpAmb and verProc come from Reinv_var_tpAmb and Reinv_var_verProc, while procEmi is
            ' fixed at "1".
            writer.WriteElementString("tpAmb", Reinv_var_tpAmb)
            writer.WriteElementString("procEmi", "1")
            writer.WriteElementString("verProc", Reinv_var_verProc)
            writer.WriteEndElement()
            ' \ideEvento

            'ideContri
            writer.WriteStartElement("ideContri")
            writer.WriteElementString("tpInsc", tpInsc)
            ' Only the first eight characters of nrInsc are written; for example, "11111111222233"
            ' gives "11111111".
            writer.WriteElementString("nrInsc", Mid(nrInsc, 1, 8))
            writer.WriteEndElement()
            ' \ideContri

            'ideEstab
            writer.WriteStartElement("ideEstab")
            writer.WriteElementString("tpInscEstab", tpInscEstab)
            writer.WriteElementString("nrInscEstab", nrInscEstab)
            ' ideEvtAdic is optional and left out when blank.
            If ideEvtAdic.Trim.Length > 0 Then writer.WriteElementString("ideEvtAdic", Me.ideEvtAdic)

            ' Reloading here makes the XML reflect the stored ideNat rows for ID, Ano, Mes and the
            ' CaixaEntrada prefix. Each loader opens and closes the connection itself.
            BuscaRegistroIDR4040IdeNat()

            ' The nesting follows the keys: each ideNat's Sequencial selects its payments, and
            ' that value together with each payment's Sequencial selects its InfoProcRet rows. The
            ' inner loaders refill DataSetInfoPgto and DataSetInfoProcRet on each pass, so while
            ' they are iterated those tables hold only the current parent's rows.
            For Each RowIdeNat As System.Data.DataRow In DataSetIdeNat.Tables(0).Rows

                'Inicia Grupo ideNat a cada Rendimento processado do XML
                Dim SeqIdeNat As String = RowIdeNat("Sequencial").ToString

                'ideNat
                writer.WriteStartElement("ideNat")
                writer.WriteElementString("natRend", RowIdeNat("natRend").ToString)

                BuscaRegistroIDR4040InfoPgto(SeqIdeNat)

                For Each RowInfoPgto As System.Data.DataRow In DataSetInfoPgto.Tables(0).Rows

                    Dim SeqInfoPgto As String = RowInfoPgto("Sequencial")

                    'infoPgto
                    writer.WriteStartElement("infoPgto")
                    ' dtFG is formatted from the stored value as yyyy-MM-dd.
                    writer.WriteElementString("dtFG", Format(RowInfoPgto("dtFG"), "yyyy-MM-dd"))
                    ' Amounts pass through Funcoes.MyVal and are written with the pattern #0.00:
                    ' two decimal places, at least one integer digit and no thousands grouping.
                    writer.WriteElementString("vlrLiq", Format(Funcoes.MyVal(RowInfoPgto("vlrLiq")), "#0.00"))
                    writer.WriteElementString("vlrBaseIR", Format(Funcoes.MyVal(RowInfoPgto("vlrBaseIR")), "#0.00"))
                    writer.WriteElementString("vlrIR", Format(Funcoes.MyVal(RowInfoPgto("vlrIR")), "#0.00"))
                    writer.WriteElementString("descr", RowInfoPgto("descr"))

                    ' Both sequence numbers are passed because the InfoProcRet rows are filtered
                    ' on the pair.
                    BuscaRegistroIDR4040InfoProcRet(SeqIdeNat, SeqInfoPgto)

                    For Each RowInfoProcRet As System.Data.DataRow In DataSetInfoProcRet.Tables(0).Rows
                        'infoProcRet
                        writer.WriteStartElement("infoProcRet")
                        writer.WriteElementString("tpProcRet", RowInfoProcRet("tpProcRet"))
                        writer.WriteElementString("nrProcRet", RowInfoProcRet("nrProcRet"))
                        ' codSusp is optional and written only when non-blank; the three amounts
                        ' after it are always written.
                        If RowInfoProcRet("codSusp").ToString.Trim.Length > 0 Then writer.WriteElementString("codSusp", RowInfoProcRet("codSusp"))
                        writer.WriteElementString("vlrBaseSuspIR", Format(Funcoes.MyVal(RowInfoProcRet("vlrBaseSuspIR")), "#0.00"))
                        writer.WriteElementString("vlrNIR", Format(Funcoes.MyVal(RowInfoProcRet("vlrNIR")), "#0.00"))
                        writer.WriteElementString("vlrDepIR", Format(Funcoes.MyVal(RowInfoProcRet("vlrDepIR")), "#0.00"))
                        writer.WriteEndElement()
                        ' \infoProcRet
                    Next

                    ' infoPgto is closed only after its InfoProcRet children are written, so they
                    ' stay nested inside it.
                    writer.WriteEndElement()
                    ' \infoPgto

                Next

                writer.WriteEndElement()
                ' \ideNat
            Next

            writer.WriteEndElement()
            ' \ideEstab

            writer.WriteEndElement()
            ' \evtBenefNId

            writer.WriteEndElement()
            ' \Reinf

            writer.Close()


            ' The writer was closed above, so the file is complete on disk before
            ' TORROREXReinfPrincipalFuncoes receives its path together with ID and the connection
            ' settings.
            Dim reinf_principal As New TORROREXReinfPrincipalFuncoes(GCD, Centralizador, CaixaEntrada, ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR)
            reinf_principal.GerarXMLEnvioLoteAssincronoAssinado(NomeArquivoXML, NomeArquivoXMLAssinado, ID)

            ' Read after the call, so XMLEvt holds whatever that call left at the path.
            Me.XMLEvt = File.ReadAllText(NomeArquivoXMLAssinado)

        Catch ex As System.Exception
            ' On failure the writer is closed to release the file, and the error is rethrown with
            ' only its message. XMLEvt keeps its previous value in that case.
            If writer IsNot Nothing Then writer.Close()
            Throw New System.Exception("Mensagem: " & ex.Message)

        End Try

    End Function
#End Region

#Region "Validar"
    ''' <summary>
    ''' Checks the fields and the stored child rows, appending one line per problem to MensagemErro,
    ''' and returns True only when no text was added. The field checks run outside the Try, so a
    ''' perApur that CDate cannot parse throws unwrapped.
    ''' </summary>
    Public Function ValidaConteudo()
        'Devolve True quando válido e False se há erros
        ValidaConteudo = True
        MensagemErro = ""

        If indRetif.Trim.Length = 0 Then
            MensagemErro &= "Informe [1] para arquivo original ou [2] para arquivo de retificação" & vbNewLine
        End If

        If indRetif.Trim = "2" And (nrRecibo.Trim.Length = 0) Then
            MensagemErro &= "O preenchimento do número do recibo é obrigatório em casos de arquivo de retificação." & vbNewLine
        End If

        ' Compares the period with the selected competence numerically: a perApur in month 3
        ' passes only when Funcoes.MyVal(Mes) gives 3 and its year equals Funcoes.MyVal(Ano).
        If CDate(perApur).Year <> Funcoes.MyVal(Ano) Or CDate(perApur).Month <> Funcoes.MyVal(Mes) Then
            MensagemErro &= "Período da Apuração informado não é  mesmo da Competência selecionada." & vbNewLine
        End If

        Try

            ' As in the grid fill, ConnectionString is assigned before the state check, so DB must
            ' be closed on entry.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Connection = DB

            SQL = "select "
            SQL &= " natRend "
            SQL &= " from R4040REINFIdeNat b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " order by ID desc "

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            ' Only the presence of at least one ideNat row is checked here; the natRend values
            ' themselves are not checked.
            If Not RS.Read Then
                MensagemErro &= "Nenhuma Identificação da natureza do rendimento informada." & vbNewLine
            End If

            RS.Close()


            SQL = "select "
            SQL &= " natRend "
            SQL &= " from R4040REINFIdeNat b with (NOLOCK)"
            SQL &= " where ID = " & Funcoes.aspas(ID)
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            ' Lists each ideNat that has no InfoPgto row. The NOT EXISTS links on ID and
            ' Sequencial only, so an InfoPgto row with that ID and Sequencial_ideNat counts
            ' whatever its Ano, Mes or CaixaEntrada.
            SQL &= " and not exists ("
            SQL &= "    select 1 from R4040REINFInfoPgto a where a.ID = b.ID and a.Sequencial_ideNat = b.Sequencial"
            SQL &= " ) "

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader
            ' One message is added per ideNat found, naming it by its natRend value.
            While RS.Read
                MensagemErro &= "Código da Natureza do rendimento " & RS("natRend").ToString.Trim & " sem Informações de pagamentos a beneficiários não indentificados." & vbNewLine
            End While

            RS.Close()

        Catch ex As System.Exception
            ' There is no separate OleDbException branch here, so every failure gets the
            ' "Mensagem: " prefix, and the messages collected so far stay in MensagemErro.
            Throw New System.Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' The result depends only on whether any text was collected, so each check must append a
        ' non-empty line.
        If MensagemErro.Length > 0 Then
            ValidaConteudo = False
        End If
    End Function
#End Region

End Class
