' Stores and queries event records for invoice access keys in the RFDNFCEVE table through one
' shared OLE DB connection. The public fields serve as both the input and the output of each
' operation. Callers set the key fields (ChaveAcessoNFC, tpEvento, nSeqEvento) and then call
' Salvar, Excluir, AlterarStatusEvento or SelectRegistro, while PopulaGridEventos binds a result
' set to a grid. NovaConsultarEventosXML has an NFC object run the consultation, passes the
' returned event table to GravarEventosGeralNFE, updates the invoice status in RFDNFC and may run
' a stored procedure on a second connection. GravarEventosGeralNFE runs on the caller's command;
' every other database method opens DB if it is closed and closes it again in its Finally block.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services.Protocols
Imports System.Windows.Forms

Public Class NFCEEVE


    ''' <summary>
    ''' Helper whose aspas, SQLDate and CodigoUFCodigo calls produce the value fragments that are
    ''' concatenated into the SQL text built in this class.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Shared by every method. Each method that opens it also closes it in Finally, so it is closed
    ''' again when that method returns, and callers cannot keep it open across calls.
    ''' </summary>
    Public DB As New OleDbConnection
    ''' <summary>
    ''' Single command bound to DB in the constructor and reused for every statement. Salvar and
    ''' NovaConsultarEventosXML attach a transaction to it while one is open.
    ''' </summary>
    Private cmd As New OleDbCommand
    ''' <summary>
    ''' Transaction shared by Salvar and NovaConsultarEventosXML. It is reset to Nothing at the
    ''' start of each of them, so their Catch blocks only roll back a transaction begun during the
    ''' current call.
    ''' </summary>
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' When this is "S", queries use (nolock) hints and CASE, read invoice data from RFDNFC and add
    ''' a CaixaEntrada condition. Any other value uses iif and TORROREXNota1 and drops the
    ''' CaixaEntrada condition.
    ''' </summary>
    Private MySettingsNotaFiscalSQL As String = ""
    ''' <summary>
    ''' CaixaEntrada value that scopes reads, updates and inserts when MySettingsNotaFiscalSQL is
    ''' "S". GravarEventosGeralNFE and the RFDNFC statements in NovaConsultarEventosXML use it
    ''' regardless of that flag.
    ''' </summary>
    Private MySettingsCaixaEntradaCorrente As String = ""

    'Campo da tabela RFDNFCEVE
    Public ChaveAcessoNFC As String = ""
    ''' <summary>
    ''' Together with ChaveAcessoNFC and nSeqEvento, this forms the key that Salvar, Excluir,
    ''' AlterarStatusEvento and SelectRegistro use to find one row. Set these fields before calling
    ''' any of those methods.
    ''' </summary>
    Public tpEvento As String = ""
    ''' <summary>
    ''' Held as text and read with Val. Val takes the leading number, so a blank or non-numeric
    ''' value becomes 0, which Salvar treats as a request for the next sequence.
    ''' </summary>
    Public nSeqEvento As String = ""
    Public CNPJCPFAutorEvento As String = ""
    Public verEvento As String = ""
    Public descEvento As String = ""
    Public xCorrecao As String = ""
    Public xJust As String = ""
    Public DataEvento As String = ""
    Public AmbienteSubmetido As String = ""
    Public DataHoraEnvio As String = ""
    Public VersaoAplicProcesamento As String = ""
    ''' <summary>
    ''' Besides mirroring the column, this field is the status filter in the date-range query of
    ''' PopulaGridEventos and the value Salvar inserts.
    ''' </summary>
    Public CodigoResposta As String = ""
    Public MensagemResposta As String = ""
    Public CNPJCPFDest As String = ""
    Public EmailDest As String = ""
    Public DataHoraRecibo As String = ""
    Public ProtocoloSefaz As String = ""
    ''' <summary>
    ''' Filled only by SelectRegistro. Salvar never writes it, and AlterarStatusEvento with "001"
    ''' clears it in the table.
    ''' </summary>
    Public EventoXML As String = ""
    ''' <summary>
    ''' Set by GravarEventosGeralNFE only when a row with tpEvento 110111 is newly inserted during
    ''' that call.
    ''' </summary>
    Public HouveGravacaoRespostaEventoDeCancelamento As Boolean = False
    ''' <summary>
    ''' Set by GravarEventosGeralNFE when any returned row has tpEvento 110111 or 110112, whether or
    ''' not the row was inserted. NovaConsultarEventosXML uses it to choose the RFDNFC status and to
    ''' gate the stored procedure call.
    ''' </summary>
    Public HouveRespostaEventoDeCancelamento As Boolean = False
    ''' <summary>
    ''' Set by GravarEventosGeralNFE when any returned row has tpEvento 210200.
    ''' </summary>
    Public HouveRespostaEventoDeManfifestacaoConfirmacao As Boolean = False
    ''' <summary>
    ''' Set by GravarEventosGeralNFE when any returned row has tpEvento 210210.
    ''' </summary>
    Public HouveRespostaEventoDeManfifestacaoCiencia As Boolean = False

    'Campos Adicionais Para Ajudar
    Public Serie As String = ""
    ''' <summary>
    ''' Filled by SelectRegistro from NumeroNFE in the "S" layout and from NumeroNFC otherwise; both
    ''' are read through the alias NumeroDaNFE.
    ''' </summary>
    Public NumeroNFC As String = ""
    Public RazaoSocial As String = ""
    Public Endereco As String = ""
    Public Complemento As String = ""
    Public Nro As String = ""
    Public Bairro As String = ""
    Public Cidade As String = ""
    Public UF As String = ""
    Public CEP As String = ""
    Public Pais As String = ""
    Public IE As String = ""
    Public Telefone As String = ""
    ''' <summary>
    ''' SelectRegistro stores this already formatted, while NovaConsultarEventosXML stores the raw
    ''' column text and later parses it with CDate for the procedure's movement date.
    ''' </summary>
    Public DataEmissao As String = ""

    ''' <summary>
    ''' Only stores the settings and binds the command to the connection. Nothing is opened here, so
    ''' a bad connection string first fails in whichever method opens DB.
    ''' </summary>
    Public Sub New(ByVal MySettingsConnectionStringDBNotasFiscais As String,
                   ByVal _MySettingsNotaFiscalSQL As String,
                   ByVal _MySettingsCaixaEntradaCorrente As String)

        MySettingsNotaFiscalSQL = _MySettingsNotaFiscalSQL
        MySettingsCaixaEntradaCorrente = _MySettingsCaixaEntradaCorrente

        DB.ConnectionString = MySettingsConnectionStringDBNotasFiscais
        cmd.Connection = DB
    End Sub


    ''' <summary>
    ''' Builds one of two SELECT statements and binds the result to the grid as the DataSet member
    ''' "Tabela". With both dates filled, it lists events in that range whose code equals this
    ''' object's CodigoResposta, optionally narrowed to ChaveAcessoNFC. With either date blank, it
    ''' lists every event of ChaveAcessoNFC in sending order, adding the CaixaEntrada and EventoXML
    ''' columns.
    ''' </summary>
    Public Sub PopulaGridEventos(ByRef DataGridView1 As DataGridView,
                                 ByVal DataInicio As String,
                                 ByVal DataFinal As String)


        Dim Sql As String = ""
        Try

            ' The grid is emptied before the query runs, so if the query fails the grid shows no
            ' data rather than the previous result.
            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()
            DataGridView1.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' A blank value in either date sends the call to the lookup by access key alone.
            If DataInicio.Trim.Length <> 0 And DataFinal.Trim.Length <> 0 Then


                Sql = "select ChaveAcessoNFC,"
                Sql &= "tpEvento,"
                Sql &= "nSeqEvento,"
                Sql &= "CNPJCPFAutorEvento,"
                Sql &= "verEvento,"
                Sql &= "descEvento,"
                Sql &= "xCorrecao,"
                Sql &= "xJust,"
                Sql &= "DataEvento,"
                Sql &= "AmbienteSubmetido,"
                Sql &= "DataHoraEnvio,"
                Sql &= "VersaoAplicProcesamento,"

                ' Rows stored with code '001' show a blank code in the grid. Both dialect forms
                ' return a column still named CodigoResposta, so the grid layout is the same
                ' either way.
                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= "CodigoResposta = case when CodigoResposta = '001' then '' else CodigoResposta end,"
                Else
                    Sql &= "iif(CodigoResposta = '001', '', CodigoResposta) AS CodigoResposta,"
                End If

                Sql &= "MensagemResposta,"
                Sql &= "CNPJCPFDest,"
                Sql &= "EmailDest,"
                Sql &= "DataHoraRecibo,"
                Sql &= "ProtocoloSefaz"

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " from RFDNFCEVE (nolock)"
                Else
                    Sql &= " from RFDNFCEVE "
                End If

                Sql &= " where DataEvento >= " & Funcoes.SQLDate(DataInicio, MySettingsNotaFiscalSQL, "DATE")
                Sql &= " and DataEvento <= " & Funcoes.SQLDate(DataFinal, MySettingsNotaFiscalSQL, "DATE")
                ' Uses the instance field, so CodigoResposta must hold the wanted status before
                ' the call; this condition is always part of the date-range query.
                Sql &= " and CodigoResposta = " & Funcoes.aspas(CodigoResposta)

                ' The key only narrows the date-range query when it is non-blank.
                If ChaveAcessoNFC.Trim.Length <> 0 Then
                    Sql &= " and ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
                End If

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                End If

                Sql &= " order by tpEvento, nSeqEvento"

            Else

                Sql = "select CaixaEntrada,"
                Sql &= "ChaveAcessoNFC,"
                Sql &= "tpEvento,"
                Sql &= "nSeqEvento,"
                Sql &= "CNPJCPFAutorEvento,"
                Sql &= "verEvento,"
                Sql &= "descEvento,"
                Sql &= "xCorrecao,"
                Sql &= "xJust,"
                Sql &= "DataEvento,"
                Sql &= "AmbienteSubmetido,"
                Sql &= "DataHoraEnvio,"
                Sql &= "VersaoAplicProcesamento,"
                Sql &= "CodigoResposta,"
                Sql &= "MensagemResposta,"
                Sql &= "CNPJCPFDest,"
                Sql &= "EmailDest,"
                Sql &= "DataHoraRecibo,"
                Sql &= "ProtocoloSefaz,"
                Sql &= "EventoXML"

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " from RFDNFCEVE (nolock)"
                Else
                    Sql &= " from RFDNFCEVE "
                End If

                ' In this branch the key condition is always applied, even when ChaveAcessoNFC is
                ' blank.
                Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                End If

                Sql &= " order by DataHoraEnvio"

            End If

            cmd.CommandText = Sql

            ' A fresh DataSet and adapter are created on each call, so every binding gets its own
            ' data. The adapter runs the shared command on the already open connection, and
            ' Finally closes that connection afterwards.
            Dim dtSet = New DataSet
            Dim dtAdapter = New OleDbDataAdapter

            ' Atrela o Objeto OleDbCommand ao Seu Adaptador
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(dtSet, "Tabela")

            DataGridView1.DataSource = dtSet
            DataGridView1.DataMember = "Tabela"


        Catch objException As OleDbException

            ' Both Catch blocks wrap the error in a plain Exception with a prefix, so callers see
            ' Exception rather than OleDbException. The other methods that throw follow the same
            ' pattern.
            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Writes the current fields as one event row inside a transaction. A nonzero nSeqEvento
    ''' replaces the row with that sequence (delete, then insert). A zero or blank nSeqEvento gets
    ''' the next free sequence for the key and event type, and that number is written back into
    ''' nSeqEvento for the caller.
    ''' </summary>
    Public Sub Salvar()

        Dim dr As OleDbDataReader
        Dim Sql As String = ""
        Try

            objTran = Nothing
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The delete and the insert share this transaction, so if the insert fails the
            ' rollback restores the deleted row.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            If Val(nSeqEvento) <> 0 Then

                Sql = "delete from RFDNFCEVE"
                Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
                Sql &= " and tpEvento     = " & Funcoes.aspas(tpEvento)
                Sql &= " and nSeqEvento     = " & Val(nSeqEvento)

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                End If

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            Else

                Sql = "select max(nSeqEvento) AS UltimoNumero from RFDNFCEVE"
                Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
                Sql &= " and tpEvento     = " & Funcoes.aspas(tpEvento)

                If MySettingsNotaFiscalSQL = "S" Then
                    Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                End If

                cmd.CommandText = Sql
                dr = cmd.ExecuteReader

                If dr.Read Then
                    ' MAX always returns one row, so Read succeeds. With no stored rows MAX is
                    ' NULL and Val of its text gives 0, so the first sequence is 1; with sequences
                    ' 1 and 2 stored, the next is 3. The Double result is converted to text when
                    ' it is stored in nSeqEvento.
                    nSeqEvento = Val(dr("UltimoNumero").ToString.Trim) + 1
                End If

                dr.Close()

            End If

            ' The insert lists only request-side columns. Response columns such as DataHoraEnvio,
            ' ProtocoloSefaz and EventoXML are not set here, so a replaced row does not carry over
            ' the deleted row's response data.
            Sql = "insert into RFDNFCEVE ("

            ' In the "S" layout the CaixaEntrada column and its value are added in the same
            ' leading position, keeping the column list and the value list aligned.
            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= "CaixaEntrada,"
            End If

            Sql &= "ChaveAcessoNFC,"
            Sql &= "tpEvento,"
            Sql &= "nSeqEvento,"
            Sql &= "verEvento,"
            Sql &= "CNPJCPFAutorEvento,"
            Sql &= "descEvento,"
            Sql &= "xCorrecao,"
            Sql &= "xJust,"
            Sql &= "DataEvento,"
            Sql &= "AmbienteSubmetido,"
            Sql &= "CodigoResposta"

            Sql &= ") values ("

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
            End If

            Sql &= Funcoes.aspas(ChaveAcessoNFC.Trim) & ","
            Sql &= Funcoes.aspas(tpEvento.Trim) & ","
            Sql &= Val(nSeqEvento.Trim) & ","
            Sql &= Funcoes.aspas(verEvento) & ","
            Sql &= Funcoes.aspas(CNPJCPFAutorEvento) & ","
            Sql &= Funcoes.aspas(descEvento) & ","
            Sql &= Funcoes.aspas(xCorrecao) & ","
            Sql &= Funcoes.aspas(xJust) & ","
            Sql &= Funcoes.SQLDate(DataEvento, MySettingsNotaFiscalSQL, "DATE") & ","
            Sql &= Funcoes.aspas(AmbienteSubmetido) & ","
            Sql &= Funcoes.aspas(CodigoResposta)
            Sql &= ")"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' Commits only after both statements have succeeded.
            objTran.Commit()

        Catch objException As OleDbException

            ' Rolls back only if a transaction was begun; a failure while opening the connection
            ' leaves objTran as Nothing.
            If Not objTran Is Nothing Then objTran.Rollback()

            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            If Not objTran Is Nothing Then objTran.Rollback()

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row identified by the key fields, without a transaction. If no row matches,
    ''' nothing is deleted and no error is raised.
    ''' </summary>
    Public Sub Excluir()

        Dim Sql As String = ""
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Sql = "delete from RFDNFCEVE"
            Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
            Sql &= " and tpEvento     = " & Funcoes.aspas(tpEvento)
            ' A blank nSeqEvento becomes 0, so only a row stored with sequence 0 could match.
            Sql &= " and nSeqEvento     = " & Val(nSeqEvento)

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch objException As OleDbException

            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Counts the events of this access key and event type whose code equals the given status,
    ''' across all sequences, because nSeqEvento is not part of the filter. The count comes back as
    ''' text: COUNT always yields a row, so a key with no matches returns "0". The parameter is
    ''' untyped, so any object is accepted.
    ''' </summary>
    Public Function VerificaQtdeEventosNoStatus(StatusCodigoResposta) As String

        Dim RetCoun As String = ""
        Dim dr As OleDbDataReader
        Dim Sql As String = ""

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Sql = "select count(*) AS QTDE "

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " from RFDNFCEVE (nolock)"
            Else
                Sql &= " from RFDNFCEVE "
            End If

            Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
            Sql &= " and tpEvento     = " & Funcoes.aspas(tpEvento)
            Sql &= " and CodigoResposta = " & Funcoes.aspas(StatusCodigoResposta)

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If

            cmd.CommandText = Sql
            dr = cmd.ExecuteReader

            If dr.Read Then
                RetCoun = dr("QTDE").ToString.Trim

            End If

            dr.Close()

        Catch objException As OleDbException

            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RetCoun

    End Function

    ''' <summary>
    ''' Sets the status code of the row identified by the key fields. Passing "001" also clears
    ''' every response column, setting the dates to NULL and the texts to empty, so only the request
    ''' columns keep values. PopulaGridEventos then shows that row with a blank code.
    ''' </summary>
    Public Sub AlterarStatusEvento(NovoStatusCodigoResposta)

        Dim Sql As String = ""
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Sql = "update RFDNFCEVE set "
            Sql &= " CodigoResposta = " & Funcoes.aspas(NovoStatusCodigoResposta)

            ' The parameter is untyped, so this is a late-bound comparison against the text "001".
            If NovoStatusCodigoResposta = "001" Then
                Sql &= ", DataHoraEnvio = NULL"
                Sql &= ", VersaoAplicProcesamento = ''"
                Sql &= ", MensagemResposta = ''"
                Sql &= ", CNPJCPFDest = ''"
                Sql &= ", EmailDest = ''"
                Sql &= ", DataHoraRecibo = NULL"
                Sql &= ", ProtocoloSefaz = ''"
                Sql &= ", EventoXML = ''"
            End If

            Sql &= " where ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
            Sql &= " and tpEvento     = " & Funcoes.aspas(tpEvento)
            Sql &= " and nSeqEvento     = " & Val(nSeqEvento)

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch objException As OleDbException

            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Splits text of the form "code - description" on the hyphen and trims both parts. "123 - ABC"
    ''' gives "123" and "ABC", while "123 - A-B" splits into three parts and leaves both outputs
    ''' empty. These ByRef parameters share names with the public fields and hide them, so the
    ''' fields change only if the caller passes them as the arguments.
    ''' </summary>
    Public Sub ComporCodificacaoEvento(ByVal Evento As String, ByRef tpEvento As String, ByRef descEvento As String)

        tpEvento = ""
        descEvento = ""
        Dim Elemento As String() = Evento.Trim.Split(("-"))

        If Elemento.Length = 2 Then
            tpEvento = RTrim(LTrim(Elemento(0)))
            descEvento = RTrim(LTrim(Elemento(1)))
        End If

    End Sub

    ''' <summary>
    ''' Loads the event row identified by the key fields, joined to its invoice row, into the public
    ''' fields. It returns True on success. On any failure it shows a message box and returns False
    ''' instead of throwing, unlike the other methods.
    ''' </summary>
    Public Function SelectRegistro() As Boolean

        Dim RetSelectRegistro As Boolean = False
        Dim dr As OleDbDataReader
        Dim Sql As String = ""

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()


            ' The event columns come from e.*. The invoice columns are renamed so that the code
            ' reading them works unchanged for both invoice tables.
            Sql = "select e.*, "
            Sql &= "n.Serie AS SerieNF,"
            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= "n.NumeroNFE AS NumeroDaNFE,"
            Else
                Sql &= "n.NumeroNFC AS NumeroDaNFE,"
            End If
            Sql &= "n.DataEmissao,"
            Sql &= "n.RazaoSocialExpedidor as RazaoSocial,"
            Sql &= "n.EnderecoExpedidor as Endereco,"
            Sql &= "n.NroExpedidor as Nro,"
            Sql &= "n.ComplementoExpedidor as Complemento,"
            Sql &= "n.BairroExpedidor as Bairro,"
            Sql &= "n.CidadeExpedidor as Cidade,"
            Sql &= "n.UFExpedidor as UF,"
            Sql &= "n.CEPExpedidor as CEP,"
            Sql &= "n.PaisExpedidor as Pais, "
            ' IE and Telefone are selected as empty constants, so after a successful load those
            ' fields are always empty.
            Sql &= "IE = '',"
            Sql &= "Telefone = ''"

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " from RFDNFCEVE e (nolock), RFDNFC n (nolock)"
            Else
                Sql &= " from RFDNFCEVE e, TORROREXNota1 n "
            End If

            Sql &= " where e.ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
            Sql &= " and e.tpEvento        = " & Funcoes.aspas(tpEvento)
            Sql &= " and e.nSeqEvento      = " & Val(nSeqEvento)
            ' The invoice key column is ChaveAcessoNFE in RFDNFC and ChaveAcessoNFC in
            ' TORROREXNota1.
            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and e.ChaveAcessoNFC  = n.ChaveAcessoNFE"
            Else
                Sql &= " and e.ChaveAcessoNFC  = n.ChaveAcessoNFC"
            End If

            ' In the "S" layout the invoice and the event must both belong to the current
            ' CaixaEntrada.
            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and n.CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                Sql &= " and n.CaixaEntrada = e.CaixaEntrada"
            End If

            cmd.CommandText = Sql

            dr = cmd.ExecuteReader
            ' When no row matches, this exception goes to the general Catch, which shows its
            ' message and leaves the result False.
            If Not dr.Read Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            End If

            verEvento = dr("verEvento").ToString.Trim
            descEvento = dr("descEvento").ToString.Trim
            xCorrecao = dr("xCorrecao").ToString.Trim
            xJust = dr("xJust").ToString.Trim
            DataEvento = dr("DataEvento").ToString.Trim
            AmbienteSubmetido = dr("AmbienteSubmetido").ToString.Trim
            ' DataHoraEnvio is assigned only when the column is not null, so after a null it keeps
            ' whatever an earlier call left in the field. DataHoraRecibo is set from the raw text
            ' first, so a null ends up as an empty field.
            If Not IsDBNull(dr("DataHoraEnvio")) Then DataHoraEnvio = Format(dr("DataHoraEnvio"), "dd/MM/yyyy HH:mm:ss")
            VersaoAplicProcesamento = dr("VersaoAplicProcesamento").ToString.Trim
            CodigoResposta = dr("CodigoResposta").ToString.Trim
            MensagemResposta = dr("MensagemResposta").ToString.Trim
            CNPJCPFDest = dr("CNPJCPFDest").ToString.Trim
            EmailDest = dr("EmailDest").ToString.Trim
            DataHoraRecibo = dr("DataHoraRecibo").ToString.Trim
            If Not IsDBNull(dr("DataHoraRecibo")) Then DataHoraRecibo = Format(dr("DataHoraRecibo"), "dd/MM/yyyy HH:mm:ss")
            ProtocoloSefaz = dr("ProtocoloSefaz").ToString.Trim
            EventoXML = dr("EventoXML").ToString.Trim
            Serie = dr("SerieNF").ToString.Trim
            NumeroNFC = dr("NumeroDaNFE").ToString.Trim
            DataEmissao = Format(dr("DataEmissao"), "dd/MM/yyyy HH:mm:ss")
            RazaoSocial = dr("RazaoSocial").ToString.Trim
            Endereco = dr("Endereco").ToString.Trim
            Nro = dr("Nro").ToString.Trim
            Complemento = dr("Complemento").ToString.Trim
            Bairro = dr("Bairro").ToString.Trim
            Cidade = dr("Cidade").ToString.Trim
            UF = dr("UF").ToString.Trim
            CEP = dr("CEP").ToString.Trim
            Pais = dr("Pais").ToString.Trim
            IE = dr("IE").ToString.Trim
            Telefone = dr("Telefone").ToString.Trim

            dr.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

            RetSelectRegistro = True

        Catch objException As OleDbException

            MsgBox("Aviso do Banco de Dados: " + objException.Message(), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")

        Finally

            ' dr is still Nothing if the failure happened before ExecuteReader; the check also
            ' avoids closing a reader that is already closed.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RetSelectRegistro

    End Function

    ''' <summary>
    ''' Inserts each row of TabEventos that is not already stored for the current CaixaEntrada,
    ''' access key, event type and sequence, and sets the four event flags. It uses the command
    ''' passed in, together with that command's connection and transaction, and never opens or
    ''' closes anything itself. Every column read below must exist in the table, or the row indexer
    ''' throws. Rows already stored are left untouched.
    ''' </summary>
    Public Sub GravarEventosGeralNFE(ByRef cmd As OleDbCommand, ByRef TabEventos As DataTable, ByVal ChaveAcessoNFC As String)

        ' The flags are reset on every call, so they only reflect the table passed in this time.
        HouveGravacaoRespostaEventoDeCancelamento = False
        HouveRespostaEventoDeCancelamento = False
        HouveRespostaEventoDeManfifestacaoConfirmacao = False
        HouveRespostaEventoDeManfifestacaoCiencia = False

        'Grava Eventos
        Dim dr As OleDbDataReader
        Dim Sql As String = ""
        Dim i As Integer
        For i = 0 To TabEventos.Rows.Count - 1

            Dim Existe As Boolean = False
            ' This lookup and the insert below always use the with (nolock) hint and the
            ' CaixaEntrada column, whatever MySettingsNotaFiscalSQL holds.
            Sql = "select 1 from RFDNFCEVE with (nolock)"
            Sql += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            Sql += " and   ChaveAcessoNFC  = " & Funcoes.aspas(ChaveAcessoNFC)
            Sql += " and   tpEvento = " & Funcoes.aspas(TabEventos.Rows(i)("tpEvento").ToString.Trim)
            Sql += " and   nSeqEvento = " & Val(TabEventos.Rows(i)("nSeqEvento").ToString.Trim)

            cmd.CommandText = Sql
            dr = cmd.ExecuteReader()
            ' Any returned row means the event already exists. The reader must be closed before
            ' the same command runs the insert.
            Existe = dr.Read
            dr.Close()

            If Not Existe Then

                Sql = "insert into RFDNFCEVE ("
                Sql += "CaixaEntrada,"
                Sql += "ChaveAcessoNFC,"
                Sql += "tpEvento,"
                Sql += "nSeqEvento,"
                Sql += "verEvento,"
                Sql += "CNPJCPFAutorEvento,"
                Sql += "descEvento,"
                Sql += "xCorrecao,"
                Sql += "xJust,"
                Sql += "DataEvento,"
                Sql += "AmbienteSubmetido,"
                Sql += "CodigoResposta,"
                Sql += "DataHoraEnvio,"
                Sql += "VersaoAplicProcesamento,"
                Sql += "MensagemResposta,"
                Sql += "CNPJCPFDest,"
                Sql += "EmailDest,"
                Sql += "DataHoraRecibo,"
                Sql += "ProtocoloSefaz,"
                Sql += "EventoXML"
                Sql += ") values ("
                Sql += Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                Sql += Funcoes.aspas(ChaveAcessoNFC) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("tpEvento").ToString.Trim) & ","
                Sql += Val(TabEventos.Rows(i)("nSeqEvento").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("verEvento").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("CNPJCPFAutorEvento").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("descEvento").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("xCorrecao").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("xJust").ToString.Trim) & ","
                ' DataEvento is converted as DATE, while DataHoraEnvio and DataHoraRecibo below
                ' are converted as DATETIME.
                Sql += Funcoes.SQLDate(TabEventos.Rows(i)("DataEvento").ToString.Trim, MySettingsNotaFiscalSQL, "DATE") & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("AmbienteSubmetido").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("CodigoResposta").ToString.Trim) & ","
                Sql += Funcoes.SQLDate(TabEventos.Rows(i)("DataHoraEnvio").ToString.Trim, MySettingsNotaFiscalSQL, "DATETIME") & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("VersaoAplicProcesamento").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("MensagemResposta").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("CNPJCPFDest").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("EmailDest").ToString.Trim) & ","
                Sql += Funcoes.SQLDate(TabEventos.Rows(i)("DataHoraRecibo").ToString.Trim, MySettingsNotaFiscalSQL, "DATETIME") & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("ProtocoloSefaz").ToString.Trim) & ","
                Sql += Funcoes.aspas(TabEventos.Rows(i)("EventoXML").ToString.Trim)
                Sql += ")"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' Set only when the cancellation row was inserted now. A second call with the same
                ' table therefore leaves this flag False but still sets
                ' HouveRespostaEventoDeCancelamento.
                If TabEventos.Rows(i)("tpEvento").ToString.Trim = "110111" Then
                    HouveGravacaoRespostaEventoDeCancelamento = True
                End If
            End If

            ' These checks run for every row, inserted or not. Both 110111 and 110112 set the same
            ' cancellation flag.
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "110111" Then
                HouveRespostaEventoDeCancelamento = True
            End If
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "210200" Then
                HouveRespostaEventoDeManfifestacaoConfirmacao = True
            End If
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "210210" Then
                HouveRespostaEventoDeManfifestacaoCiencia = True
            End If
            If TabEventos.Rows(i)("tpEvento").ToString.Trim = "110112" Then
                HouveRespostaEventoDeCancelamento = True
            End If

        Next

    End Sub

    ''' <summary>
    ''' Runs the consultation for an access key, stores the events it returns, updates the invoice
    ''' status in RFDNFC, and can post to the stored procedure on the second connection. It returns
    ''' the number of event rows held by the NFC object. Errors roll back any pending transaction
    ''' and are rethrown with a prefix.
    ''' </summary>
    Public Function NovaConsultarEventosXML(ByRef oCertificadoPublico As X509Certificate2,
                                         ByVal OpcaoCertificadoPublico As String,
                                         ByVal CNPJCPFEmitente As String,
                                         ByVal Serie As String,
                                         ByVal Numero As String,
                                         ByVal _ChaveAcessoNFC As String,
                                         ByVal Status As String,
                                         ByVal MySettingsPathNFeWSDL As String,
                                         ByVal MySettingsCertificadoSerial As String,
                                         ByVal MySettingsleiauteConsSitNFe As String,
                                         ByVal MySettingsPathNFeXML As String,
                                         ByVal MySettingsConnectionStringMYGASGER As String,
                                         ByVal Centralizador As String,
                                         ByVal TSPED As String,
                                         Optional ByVal Manual As String = "") As Integer

        Dim QtdeEventos As Integer = 0
        ' The first two characters of the access key are passed to Funcoes.CodigoUFCodigo to get
        ' the UF for the consultation.
        Dim UF As String = Funcoes.CodigoUFCodigo(_ChaveAcessoNFC.Substring(0, 2))

        Dim ConsultaEquipamento As New NFC
        ' The consultation always uses Ambiente "1" and an empty IE.
        ConsultaEquipamento.Ambiente = "1"
        ConsultaEquipamento.UF = UF
        ConsultaEquipamento.CertificadoSerial = MySettingsCertificadoSerial
        ConsultaEquipamento.ChaveAcessoNFE = _ChaveAcessoNFC
        ConsultaEquipamento.IE = ""
        ' The layout version is set to "3.10" here, whatever value the caller passed in.
        MySettingsleiauteConsSitNFe = "3.10"
        If MySettingsleiauteConsSitNFe <> "3.10" Then
            MySettingsleiauteConsSitNFe = "2.01"
        End If
        ConsultaEquipamento.VersaoDados = MySettingsleiauteConsSitNFe

        ' The request and response XML files have fixed names under the given XML path.
        ConsultaEquipamento.NomeDadosXML = MySettingsPathNFeXML & "\ConsultaNFe-ped.XML"
        ConsultaEquipamento.NomeRespostaXML = MySettingsPathNFeXML & "\ConsultaNFe-rec.XML"


        ' Second connection, opened only for the stored procedure call and closed in Finally.
        Dim DBMY As New OleDbConnection
        Dim cmdMY As New OleDbCommand
        DBMY.ConnectionString = MySettingsConnectionStringMYGASGER
        cmdMY.Connection = DBMY

        Dim dr As OleDbDataReader
        Dim Sql As String = ""
        Try

            objTran = Nothing
            If DB.State = ConnectionState.Closed Then DB.Open()

            ConsultaEquipamento.CodigoResposta = ""
            ' The web service is only called while the NFC object holds no event rows.
            If ConsultaEquipamento.TabelaEventos.Rows.Count = 0 Then
                'E necessaria uma consulta antes dos eventos para pegar os eventos do equipamento(chave acesso nfc)....
                ConsultaEquipamento.ExecutaWebServicesConsultaNFC(Centralizador,
                                                            MySettingsCaixaEntradaCorrente,
                                                            _ChaveAcessoNFC,
                                                            OpcaoCertificadoPublico,
                                                            MySettingsPathNFeXML)

                ' With Manual "X", the manual consultation time is stamped with Getdate(). This
                ' update runs outside any transaction, so it stays in place even if a later step
                ' fails.
                If Manual = "X" Then
                    Sql = "update RFDNFC set "
                    Sql &= " DataHoraConsultaEventoManual = Getdate()"
                    Sql &= " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                    Sql &= " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                    Sql &= " and Serie = " & Funcoes.aspas(Serie)
                    Sql &= " and NumeroNFE = " & Val(Numero)
                    Sql &= " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFC)

                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If

                ' A "-01" code from the consultation stops the method, reporting the key, the code
                ' and the message.
                If ConsultaEquipamento.CodigoResposta.Trim = "-01" Then
                    Throw New Exception("Erro - Retorno da Verificação na SEFAZ da chave: " & _ChaveAcessoNFC.Trim & " - " + ConsultaEquipamento.CodigoResposta.Trim & " - " & ConsultaEquipamento.MensagemResposta)
                End If
            End If

            ' When no events came back, nothing else is written and the method returns 0.
            If ConsultaEquipamento.TabelaEventos.Rows.Count > 0 Then
                'Grava Eventos_____
                GravarEventosGeralNFE(cmd,
                                    ConsultaEquipamento.TabelaEventos,
                                    _ChaveAcessoNFC)

                ' True only when the RFDNFC status update was committed during this call. It gates
                ' the stored procedure below.
                Dim LiberaGravaEventoNFCAutorizada As Boolean = False

                ' For example, Status "C" with code "101" and no cancellation event sets Status
                ' 'C'. Any Status combined with a 110111 or 110112 row enters this branch through
                ' the flag alone.
                If Status = "4" Or Status = "W" Or Status = "C" Or HouveRespostaEventoDeCancelamento Then

                    If ConsultaEquipamento.CodigoResposta.Trim = "101" Or ConsultaEquipamento.CodigoResposta.Trim = "151" Or ConsultaEquipamento.CodigoResposta.Trim = "155" Or HouveRespostaEventoDeCancelamento Then

                        ' If the invoice is already 'E', the update is skipped and
                        ' LiberaGravaEventoNFCAutorizada stays False, so the stored procedure is
                        ' not run again for an invoice already marked this way.
                        If HouveRespostaEventoDeCancelamento Then

                            Sql = " Select 1 from RFDNFC"
                            Sql += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                            Sql += " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                            Sql += " and Serie = " & Funcoes.aspas(Serie)
                            Sql += " and NumeroNFE = " & Val(Numero)
                            Sql += " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFC)
                            Sql += " and Status = 'E'"

                            cmd.CommandText = Sql
                            dr = cmd.ExecuteReader()
                            If dr.Read Then
                                dr.Close()
                                GoTo DepoisStatusECancelamento
                            Else
                                dr.Close()
                            End If

                        End If

                        ' The status update and the read of DataEmissao run in one transaction,
                        ' which is committed and then cleared so the Catch cannot roll it back
                        ' afterwards.
                        objTran = DB.BeginTransaction
                        cmd.Transaction = objTran

                        Sql = "update RFDNFC set "
                        If HouveRespostaEventoDeCancelamento Then
                            ' A cancellation event marks the invoice 'E'; otherwise the
                            ' response-code path marks it 'C'.
                            Sql += "Status = 'E'"
                        Else
                            Sql += "Status = 'C'"
                        End If

                        Sql &= " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        Sql &= " and CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente)
                        Sql &= " and Serie = " & Funcoes.aspas(Serie)
                        Sql &= " and NumeroNFE = " & Val(Numero)
                        Sql &= " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFC)

                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                        Sql = "select DataEmissao"
                        Sql += " from RFDNFC (NOLOCK)"
                        Sql += " where CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
                        Sql += " and ChaveAcessoNFE = " & Funcoes.aspas(_ChaveAcessoNFC)
                        Sql += " and Serie = " & Funcoes.aspas(Serie)
                        Sql += " and NumeroNFE = " & Val(Numero)

                        cmd.CommandText = Sql
                        dr = cmd.ExecuteReader

                        If dr.Read Then
                            DataEmissao = dr("DataEmissao").ToString.Trim
                        End If

                        dr.Close()

                        LiberaGravaEventoNFCAutorizada = True
                        objTran.Commit()
                        objTran = Nothing

                    End If
                End If

DepoisStatusECancelamento:

                ' Status and Serie must be non-blank and Numero must be nonzero. Val reads Numero,
                ' so "0" or a blank value stops the procedure call.
                If Status.Trim.Length <> 0 And Serie.Trim.Length <> 0 And Val(Numero) <> 0 Then

                    ' All three conditions must hold: TSPED is "S", the status update was
                    ' committed in this call, and a cancellation event was seen. For example, a
                    ' 110111 row on an invoice not yet 'E' with TSPED "S" runs the procedure,
                    ' while the same row on an invoice already 'E' does not.
                    If TSPED = "S" And LiberaGravaEventoNFCAutorizada And HouveRespostaEventoDeCancelamento Then
                        'Turbo Sped

                        If DBMY.State = ConnectionState.Closed Then DBMY.Open()

                        Sql = "EXEC PrTORROREXTurboSpedTicket "
                        Sql += " @Funcao = 'A',"
                        Sql += " @IND_OPER = '1',"
                        Sql += " @TipoArquivo = " & Funcoes.aspas("NFC") & ","
                        Sql += " @COD_MOD = " & Funcoes.aspas("65") & ","
                        Sql += " @Centralizador = " & Funcoes.aspas(Centralizador) & ","
                        Sql += " @CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente) & ","
                        ' The movement date is DataEmissao as read inside the transaction, parsed
                        ' with CDate and formatted as yyyy/MM/dd.
                        Sql += " @DataMovimento = " & Funcoes.aspas(Format(CDate(DataEmissao), "yyyy/MM/dd")) & ","
                        Sql += " @NroFabricacao = NULL,"
                        Sql += " @SeqRecepcao = NULL,"
                        Sql += " @CNPJCPFEmitente = " & Funcoes.aspas(CNPJCPFEmitente) & ","
                        Sql += " @Serie = " & Funcoes.aspas(Serie.Trim) & ","
                        Sql += " @Numero = " & Funcoes.aspas(Numero) & ","
                        Sql += " @ChaveAcessoDOC = " & Funcoes.aspas(_ChaveAcessoNFC)
                        cmdMY.CommandText = Sql
                        cmdMY.ExecuteNonQuery()

                    End If
                End If

            End If

        Catch EX As Exception

            ' Rolls back only while DB is still open and a transaction is pending. After the
            ' commit objTran is Nothing, so a failure in the procedure call does not undo the
            ' status update.
            If DB.State = ConnectionState.Open Then

                If Not objTran Is Nothing Then objTran.Rollback()

            End If

            Throw New Exception("Processo Interrompido com Erro - " + EX.Message.Trim)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()
            If DBMY.State = ConnectionState.Open Then DBMY.Close()

        End Try

        ' Read after the Try block, so this is only reached when nothing was thrown. It counts the
        ' rows the NFC object holds, inserted or not.
        QtdeEventos = ConsultaEquipamento.TabelaEventos.Rows.Count
        Return QtdeEventos

    End Function

    ''' <summary>
    ''' Writes the response data of a cancellation event into the RFDNFE row found by access key and
    ''' SeqRecepcao. It returns True whenever it returns, because every failure is rethrown.
    ''' </summary>
    Public Function EnviarXMLParaCancelamentoNaoAtualizadoNaTransmissaoEvento(ByVal TextoEvento As String,
                                                                              ByVal vVersaoAplicProcesamento As String,
                                                                              ByVal vCodigoResposta As String,
                                                                              ByVal vMensagemResposta As String,
                                                                              ByVal vDataHoraRegistroEvento As String,
                                                                              ByVal vProtocoloSefaz As String,
                                                                              ByVal SeqRecepcao As String,
                                                                              ByVal _Serie As String,
                                                                              ByVal _Numero As String,
                                                                              ByVal _ChaveAcessoNFC As String) As Boolean

        Dim RetGravado As Boolean = False
        Dim Sql As String = ""
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            Sql = "update RFDNFE set "
            ' Mid keeps at most the first 30 characters of the event text; shorter text is written
            ' unchanged.
            Sql &= " Motivo = " & Funcoes.aspas(Mid(TextoEvento, 1, 30)) & ","
            Sql &= " VersaoAplicProcesamento = " & Funcoes.aspas(vVersaoAplicProcesamento) & ","
            Sql &= " CodigoResposta          = " & Funcoes.aspas(vCodigoResposta) & ","
            Sql &= " MensagemResposta        = " & Funcoes.aspas(vMensagemResposta) & ","
            ' CodMsgSefaz is always written as "101", and MsgSefaz and ReciboSefaz are emptied,
            ' whatever vCodigoResposta holds.
            Sql &= " CodMsgSefaz        = " & Funcoes.aspas("101") & ","
            Sql &= " MsgSefaz           = " & Funcoes.aspas("") & ","
            Sql &= " ReciboSefaz        = " & Funcoes.aspas("") & ","
            ' The event's registration time is stored as DataHoraRecibo through the DATETIME
            ' conversion.
            Sql &= " DataHoraRecibo     = " & Funcoes.SQLDate(vDataHoraRegistroEvento.Trim, MySettingsNotaFiscalSQL, "DATETIME") & ","
            Sql &= " ProtocoloSefaz     = " & Funcoes.aspas(vProtocoloSefaz)
            Sql &= " where ChaveAcessoNFC = " & Funcoes.aspas(_ChaveAcessoNFC)
            ' SeqRecepcao is read with Val, so a blank value only matches sequence 0. The "S"
            ' layout adds the CaixaEntrada condition below.
            Sql &= " and SeqRecepcao = " & Val(SeqRecepcao)

            If MySettingsNotaFiscalSQL = "S" Then
                Sql &= " and CaixaEntrada = " & Funcoes.aspas(MySettingsCaixaEntradaCorrente)
            End If

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            RetGravado = True

        Catch objException As OleDbException

            Throw New Exception("Aviso do Banco de Dados: " & objException.Message())

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

        Return RetGravado

    End Function

    ''' <summary>
    ''' Ignores the incoming values and always returns the fixed environment "1" and version "1.00"
    ''' through all four ByRef arguments.
    ''' </summary>
    Public Sub DefineParametrosVersaoWebServiceManifestacao(ByRef tpAmb As String,
                                             ByRef VersaoDados As String,
                                             ByRef VersaoLayOut As String,
                                             ByRef VersaoConfRecebtoEvento As String)

        tpAmb = "1"
        VersaoDados = "1.00"
        VersaoLayOut = "1.00"
        VersaoConfRecebtoEvento = "1.00"

    End Sub

End Class
